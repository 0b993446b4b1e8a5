' Handles the part and block-type menus, form startup, the CANopen save and restore commands, the
' Configure button and the timer that paces configuration. Choosing a part number goes through
' ddDevice_Click to SetupHardwareByID, which sets HardwareID, BlockBaseAddress, the address
' spin-box ranges, the expected port modes and the J1939 message IDs, and limits HardwareType to
' what that part offers; the UI is then refreshed for the chosen type. Configure either arms the
' CANopen state machine that Timer2_Tick advances one step per tick, or builds J1939/DP Logic
' configuration messages and sends them. For 40010-01 those messages go out one at a time, with
' Timer2_Tick sending the next once CnfgState_ID_40010_1 has moved on. HardwareID, HardwareType,
' AddressOffset and BlockBaseAddress are shared by all of these paths, so SetupHardwareByID must
' run before anything that builds or sends frames.
Option Strict Off
Option Explicit On

Imports System.Threading

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Menus"


    ''' <summary>
    ''' Only the type items that SetupHardwareByID left visible for the current part can be clicked,
    ''' so the type chosen here is one the part supports.
    ''' </summary>
    Private Sub tsJ1939_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsJ1939.Click
        HardwareType = BlockTypes.J1939
        SwitchBlockHardwareType()
        UpdatePortFields30()
    End Sub

    ''' <summary>
    ''' CANopen also refreshes its own tab, after the common refresh that every type gets.
    ''' </summary>
    Private Sub tsCANopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsCANopen.Click
        HardwareType = BlockTypes.CANOpen
        SwitchBlockHardwareType()
        UpdatePortFields30()
        modCANopen.CANopenUpdateTab()
    End Sub

    Private Sub tsDPLogic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDPLogic.Click
        HardwareType = BlockTypes.DPLogic
        SwitchBlockHardwareType()
        UpdatePortFields30()
    End Sub

    ''' <summary>
    ''' Added at runtime by Form1_Load as the DropDownItemClicked handler of all three part-number
    ''' drop-downs, so it must match ToolStripItemClickedEventArgs rather than the plain Click
    ''' signature.
    ''' </summary>
    Private Sub ddDevice_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Dim SelectedToolStripItem As ToolStripDropDownItem = CType(sender, ToolStripDropDownItem)

        DeviceString = e.ClickedItem.Text

        ' The Case strings must match the drop-down texts added in Form1_Load exactly, including
        ' the two-digit suffixes such as "40044-01"; any other text maps to HardwareID 0, which
        ' SetupHardwareByID treats with its default branches.
        Select Case DeviceString

            Case "34044-1"

                HardwareID = 1

            Case "34044-2"

                HardwareID = 2

            Case "34044-3"

                HardwareID = 3

            Case "34044-4"

                HardwareID = 4

            Case "34044-5"

                HardwareID = 5

            Case "34044-7"

                HardwareID = 7

            Case "40044-01"

                HardwareID = 41

            Case "40044-02"

                HardwareID = 42

            Case "40044-03"

                HardwareID = 43

            Case "40044-04"

                HardwareID = 44

            Case "40044-05"

                HardwareID = 45

            Case "40010-01"

                HardwareID = 81

            Case Else
                HardwareID = 0

        End Select


        ' Trace for "40044-02": HardwareID 42, base address 217, spin boxes limited to 217..224,
        ' and the type forced to J1939.
        SetupHardwareByID(HardwareID)


        If HardwareType <> BlockTypes.NONE Then

            SwitchBlockHardwareType()

            UpdatePortFields30()

        End If

    End Sub

    ''' <summary>
    ''' Applies everything that depends on the part number; it is also called with a stored ID, not
    ''' only from the drop-down, so every setting below is derived from the argument alone.
    ''' </summary>
    Sub SetupHardwareByID(ByVal HardwareID As Integer)

        HardwareID = HardwareID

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

            Case 81

                DeviceString = "40010-1"

            Case 6

            Case Else

        End Select


        ' Types offered per part: 1 and 5 get all three; 2, 3 and 4 get J1939 and CANopen; every
        ' other ID, including 0, gets J1939 only.
        tsJ1939.Visible = False
        tsCANopen.Visible = False
        tsDPLogic.Visible = False

        Select Case HardwareID
            Case 1
                tsJ1939.Visible = True
                tsCANopen.Visible = True
                tsDPLogic.Visible = True
            Case 2
                tsJ1939.Visible = True
                tsCANopen.Visible = True
                tsDPLogic.Visible = False
            Case 3
                tsJ1939.Visible = True
                tsCANopen.Visible = True
                tsDPLogic.Visible = False
            Case 4
                tsJ1939.Visible = True
                tsCANopen.Visible = True
                tsDPLogic.Visible = False
            Case 5
                tsJ1939.Visible = True
                tsCANopen.Visible = True
                tsDPLogic.Visible = True
            Case 7
                tsJ1939.Visible = True
                tsCANopen.Visible = False
                tsDPLogic.Visible = False
            Case 6
                tsJ1939.Visible = True
                tsCANopen.Visible = False
                tsDPLogic.Visible = False
            Case 41, 42, 43, 44, 45
                tsJ1939.Visible = True
                tsCANopen.Visible = False
                tsDPLogic.Visible = False
            Case 81
                tsJ1939.Visible = True
                tsCANopen.Visible = False
                tsDPLogic.Visible = False
            Case Else
                tsJ1939.Visible = True
                tsCANopen.Visible = False
                tsDPLogic.Visible = False
        End Select

        ' The full 0..255 range is restored first so that a narrow 217..224 range left by an
        ' earlier 40044 part cannot reject the values assigned further down.
        numDestSA.Minimum = 0
        numDestSA.Maximum = 255
        numNewSA.Minimum = 0
        numNewSA.Maximum = 255

        ' Base J1939 address of the block: 224 for parts 1 to 5 and for unknown IDs, 217 for 41 to
        ' 45, 208 for 81.
        Select Case HardwareID
            Case 1 To 5

                BlockBaseAddress = 224

            Case 41 To 45

                numDestSA.Minimum = 217
                numDestSA.Maximum = 224
                numNewSA.Minimum = 217
                numNewSA.Maximum = 224
                BlockBaseAddress = 217

            Case 81

                BlockBaseAddress = 208

            Case Else

                BlockBaseAddress = 224

        End Select

        ' Both spin boxes must stay inside the Minimum..Maximum set above, or assigning Value
        ' throws. For parts 41 to 45 the range is 217..224, so AddressOffset 0 gives 217 and 218.
        ' The new address is the destination plus one, or the top of the range at its top.
        numDestSA.Value = Math.Min(BlockBaseAddress + AddressOffset, numDestSA.Maximum)
        numNewSA.Value = Math.Min(numDestSA.Value + 1, numNewSA.Maximum)

        ' Five expected port modes, one per port index 0 to 4; for every part listed here index 4
        ' is PORT_PID_01. IDs not listed leave the array as an earlier call set it.
        Select Case HardwareID
            Case 41

                ExpectedPortModeID(0) = PortIDs.PORT_PID_05
                ExpectedPortModeID(1) = PortIDs.PORT_PID_05
                ExpectedPortModeID(2) = PortIDs.PORT_PID_03
                ExpectedPortModeID(3) = PortIDs.PORT_PID_03
                ExpectedPortModeID(4) = PortIDs.PORT_PID_01

            Case 42

                ExpectedPortModeID(0) = PortIDs.PORT_PID_02
                ExpectedPortModeID(1) = PortIDs.PORT_PID_02
                ExpectedPortModeID(2) = PortIDs.PORT_PID_02
                ExpectedPortModeID(3) = PortIDs.PORT_PID_02
                ExpectedPortModeID(4) = PortIDs.PORT_PID_01

            Case 43

                ExpectedPortModeID(0) = PortIDs.PORT_PID_05
                ExpectedPortModeID(1) = PortIDs.PORT_PID_05
                ExpectedPortModeID(2) = PortIDs.PORT_PID_05
                ExpectedPortModeID(3) = PortIDs.PORT_PID_05
                ExpectedPortModeID(4) = PortIDs.PORT_PID_01


            Case 44

                ExpectedPortModeID(0) = PortIDs.PORT_PID_01
                ExpectedPortModeID(1) = PortIDs.PORT_PID_01
                ExpectedPortModeID(2) = PortIDs.PORT_PID_01
                ExpectedPortModeID(3) = PortIDs.PORT_PID_01
                ExpectedPortModeID(4) = PortIDs.PORT_PID_01


            Case 45

                ExpectedPortModeID(0) = PortIDs.PORT_PID_04
                ExpectedPortModeID(1) = PortIDs.PORT_PID_04
                ExpectedPortModeID(2) = PortIDs.PORT_PID_04
                ExpectedPortModeID(3) = PortIDs.PORT_PID_04
                ExpectedPortModeID(4) = PortIDs.PORT_PID_01

            Case 81

                ExpectedPortModeID(0) = PortIDs.PORT_PID_05
                ExpectedPortModeID(1) = PortIDs.PORT_PID_05
                ExpectedPortModeID(2) = PortIDs.PORT_PID_03
                ExpectedPortModeID(3) = PortIDs.PORT_PID_03
                ExpectedPortModeID(4) = PortIDs.PORT_PID_01

        End Select

        ' Must follow the BlockBaseAddress assignment above, because every message ID it builds
        ' embeds that base address.
        UpdateCANAddresses()


        ' After this block HardwareType is never NONE, and it is always one of the types made
        ' visible above for parts 2 to 4, 7, 41 to 45 and 81; parts 1 and 5 keep whatever type was
        ' selected before.
        If HardwareType = BlockTypes.NONE Then
            HardwareType = BlockTypes.J1939
        End If

        Select Case HardwareID
            Case 2, 3, 4
                If HardwareType = BlockTypes.DPLogic Then
                    HardwareType = BlockTypes.J1939
                End If

            Case 7, 41, 42, 43, 44, 45, 81
                HardwareType = BlockTypes.J1939
        End Select

        tsParttype.Enabled = True

    End Sub

    ''' <summary>
    ''' The removed pages stay referenced by their fields, so they are detached from TabControl1
    ''' rather than lost and can be put back later.
    ''' </summary>
    Sub DefaultTabs()
        TabControl1.TabPages.Remove(tabTxRates)
        TabControl1.TabPages.Remove(tabCANopen)
        TabControl1.TabPages.Remove(tabSourceAddress)
        TabControl1.TabPages.Remove(tabMisc)
        TabControl1.TabPages.Remove(tabHWCnfg)
        TabControl1.TabPages.Remove(tabSPCnfg)
    End Sub

#End Region

#Region "Form Functions"
    ''' <summary>
    ''' Load runs before the form is first shown, so the EULA dialog below appears before the main
    ''' window.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set form size (as defined in code because of screen scaling factors)
        Me.Size = New System.Drawing.Size(806, 696)

        'Remove unused tabs
        DefaultTabs()

        'Assign tooltips to various controls

        Dim ToolTip1 As New ToolTip()
        ' Each control gets its own ToolTip instance with ShowAlways set, so tips also show while
        ' the form is not the active window.
        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(Me.cbFaultReset, "Enables Controller Mode Output Reset")
        ToolTip1 = New ToolTip()
        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(Me.cbXmitF1, "Enables transmission of message [DPLF1]")
        ToolTip1 = New ToolTip()
        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(Me.cbXmitF2, "Enables transmission of message [DPLF2]")
        ToolTip1 = New ToolTip()
        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(Me.cbXmitTx, "Enables transmission of message [DPL-T1] and [DPL-T2]")
        ToolTip1 = New ToolTip()
        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(Me.cb24v, "Enables low and over voltage fault limits for 24 Vdc Systems")
        ToolTip1 = New ToolTip()
        ToolTip1.ShowAlways = True
        ToolTip1.SetToolTip(Me.cbSaveConfig, "Set true to write configuration to module." & vbCrLf & "Preserves settings on power cycle.")

        Dim ToolTip2 As New ToolTip()
        ToolTip2.ShowAlways = True
        ToolTip2.SetToolTip(Me.cbADRaw, "Enables analog inputs to be transmitted as raw bits without processing.")

        Dim ToolTip3 As New ToolTip()
        ToolTip2.ShowAlways = True
        ToolTip2.SetToolTip(Me.cbSensorPower, "Enables Sensor Power")

        'Read user setting from the last run of the program.
        'Also sets a lot of the tab elements for the first run
        InitializePCANComponents()
        ' Settings must be loaded before the checks below, which read MyComPort, MyCanDevice,
        ' IAmAnExpert and AdvancedMode.
        LoadMySettings()

        'Setup the initial COM port settings for CAN transmission
        If MyComPort = 0 Then
            ' A stored COM port of 0 means no fixed port, so automatic port selection is used and
            ' ComPort starts at 0.
            AutoCOMPort = True
            ComPort = 0
        Else
            AutoCOMPort = False
            ComPort = MyComPort
        End If

        If MyCanDevice = 0 Then
            ' A stored CAN device of 0 selects the serial path instead of PCAN.
            UsePCAN = False
        Else
            UsePCAN = True
        End If


        'Display EULA if PC is set to IAmAnExpert=False default.
        If Not IAmAnExpert Then
            ' ShowDialog blocks until the dialog closes; TopMost keeps it above other windows
            ' while the main form is not yet visible.
            Dim EULA As New frmEULA()
            EULA.TopMost = True
            EULA.ShowDialog()
        End If


        'Program text for OS task bar
        Me.Text = "elveTec " & String.Format("{0}.{1}", My.Application.Info.Version.Major.ToString, My.Application.Info.Version.Minor.ToString)

        ' The title is the fixed prefix followed by major.minor of the assembly version, for
        ' example version 2.3 gives the prefix and "2.3", with " Advanced Mode" appended when that
        ' setting is on.
        If AdvancedMode Then
            Me.Text = Me.Text & " Advanced Mode"
        End If

        'Setup the block type selection dropdowns with the part numbers allow for DP Logic
        tb34044.DropDownItems.Add("34044-1")
        ' These texts are what ddDevice_Click maps to hardware IDs, so a new part number needs
        ' both an item here and a Case there.
        tb34044.DropDownItems.Add("34044-2")
        tb34044.DropDownItems.Add("34044-3")
        tb34044.DropDownItems.Add("34044-4")
        tb34044.DropDownItems.Add("34044-5")
        tb34044.DropDownItems.Add("34044-7")
        tb40044.DropDownItems.Add("40044-01")
        tb40044.DropDownItems.Add("40044-02")
        tb40044.DropDownItems.Add("40044-05")
        tb40010.DropDownItems.Add("40010-01")

        ' Wired in code because the items themselves are created at runtime; one handler serves
        ' all three drop-downs.
        AddHandler tb34044.DropDownItemClicked, AddressOf ddDevice_Click
        AddHandler tb40044.DropDownItemClicked, AddressOf ddDevice_Click
        AddHandler tb40010.DropDownItemClicked, AddressOf ddDevice_Click

        ' The update timer starts only after the settings, menus and handlers above are in place.
        tmrUpdate.Enabled = True

        cbViewType.SelectedIndex = 0
        cbTempType.SelectedIndex = 0

        InitStructures()

    End Sub


#End Region

#Region "Canopen Save Restore Factory"

    ''' <summary>
    ''' Buttons 1 to 3 save and 4 to 6 restore CANopen parameters, each writing subindex 1, 2 or 3
    ''' of the store or restore object as an expedited SDO download to the node given by
    ''' AddressOffset.
    ''' </summary>
    Private Sub ButtonX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click
        Dim btn As Button = CType(sender, Button)

        Dim Frame() As Byte
        Dim Data() As Byte

        ClickedCANOpenButton = btn
        ' Resetting the count delays the next device-info poll in Timer2_Tick, so it does not
        ' follow straight after this command.
        DeviceInfoTime = 0

        If Connected Then
            ' Halts the transmit thread and waits until it reports it is no longer sending, so
            ' this frame is not mixed with its traffic; HaltTxServer is cleared again at the end
            ' whether or not the user confirmed.
            HaltTxServer = True
            Do
            Loop Until ThreadIsTransmitting = False

            ' Frame holds the four ID bytes, most significant first, and Data the eight payload
            ' bytes of one CAN frame.
            ReDim Frame(3)
            ReDim Data(7)

            Select Case btn.Name
                Case "Button1", "Button2", "Button3"

                    If MsgBox("Do you want to save the parameters?",
                          MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        Select Case btn.Name
                            Case "Button1"
                                CO_SaveSelected = 1
                            Case "Button2"
                                CO_SaveSelected = 2
                            Case "Button3"
                                CO_SaveSelected = 3
                        End Select

                        'Setup to send out a PGN
                        Frame(0) = 0
                        ' ID 0x600 plus the node ID, the SDO request channel of the node: with
                        ' AddressOffset 5 the bytes 0, 0, 6, 5 give 0x605.
                        Frame(1) = 0
                        Frame(2) = 6
                        Frame(3) = AddressOffset

                        ' Byte 0 is the expedited four-byte download command, bytes 1 and 2 the
                        ' index 0x1010 low byte first, byte 3 the subindex, and bytes 4 to 7 the
                        ' signature the standard requires before the device saves.
                        Data(0) = &H23
                        Data(1) = &H10
                        Data(2) = &H10
                        Data(3) = CO_SaveSelected
                        Data(4) = &H73
                        Data(5) = &H61
                        Data(6) = &H76
                        Data(7) = &H65

                        TxRS232(Frame, Data, False, True, 8)

                        ' Kept after sending so the reply and its timeout can be tied to object
                        ' 0x1010.
                        CO_Index = &H1010
                        CO_TimeoutEN = True
                        CO_Timeout = CO_CONSTTIMEOUT
                    End If

                Case "Button4", "Button5", "Button6"

                    If MsgBox("Do you want to restore the parameters?",
                          MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                        Select Case btn.Name
                            Case "Button4"
                                CO_RestoreSelected = 1
                            Case "Button5"
                                CO_RestoreSelected = 2
                            Case "Button6"
                                CO_RestoreSelected = 3
                        End Select

                        'Setup to send out a PGN
                        Frame(0) = 0
                        Frame(1) = 0
                        Frame(2) = 6
                        Frame(3) = AddressOffset

                        ' Same layout as the save frame, with index 0x1011 and the signature the
                        ' standard requires before restoring defaults.
                        Data(0) = &H23
                        Data(1) = &H11
                        Data(2) = &H10
                        Data(3) = CO_RestoreSelected
                        Data(4) = &H6C
                        Data(5) = &H6F
                        Data(6) = &H61
                        Data(7) = &H64

                        TxRS232(Frame, Data, False, True, 8)

                        CO_Index = &H1011
                        CO_TimeoutEN = True
                        CO_Timeout = CO_CONSTTIMEOUT
                    End If
            End Select
            ' Lets the transmit thread resume in every branch, including when the user answered
            ' No.
            HaltTxServer = False
        End If

    End Sub

    ''' <summary>
    ''' The CANOpen Parameters menu items do what the save and restore buttons of the same names do.
    ''' </summary>
    Private Sub CANopenParametersMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click, CommuncationToolStripMenuItem.Click, ApplicationToolStripMenuItem.Click, AllToolStripMenuItem1.Click, CommuncationToolStripMenuItem1.Click, ApplicationToolStripMenuItem1.Click
        ' Items and Buttons are matched by position, so both arrays must keep the same order: the
        ' third item, ApplicationToolStripMenuItem, acts as Button3 and saves subindex 3.
        Dim Items() As ToolStripItem = {AllToolStripMenuItem, CommuncationToolStripMenuItem, ApplicationToolStripMenuItem, AllToolStripMenuItem1, CommuncationToolStripMenuItem1, ApplicationToolStripMenuItem1}
        Dim Buttons() As Button = {Button1, Button2, Button3, Button4, Button5, Button6}
        ' Only the six handled items reach this method, so IndexOf always finds the sender.
        ButtonX_Click(Buttons(Array.IndexOf(Items, sender)), e)
    End Sub
#End Region

#Region "CANopen Functions"

    Private Sub btnPreOp_Click(sender As Object, e As EventArgs) Handles btnPreOp.Click
        SetOpState(0)
    End Sub

    Private Sub btnOp_Click(sender As Object, e As EventArgs) Handles btnOp.Click
        SetOpState(1)
    End Sub

    ''' <summary>
    ''' Configure. It enables output control (tblPorts). Under CANopen it starts Timer2's
    ''' configuration sequence, and sequence 2 enables the button again at its end. Under J1939 and
    ''' DP Logic it creates the output records and sends the configuration messages: 40010-01 one
    ''' at a time on the block's replies (Timer2), other parts all at once.
    ''' </summary>
    Private Sub btnConfigure_Click(sender As Object, e As EventArgs) Handles btnConfigure.Click
        ' Button disabling is done only on the CANopen path; J1939 and DP Logic leave the button
        ' enabled.
        tblPorts.Enabled = True
        If HardwareType = BlockTypes.CANOpen Then
            ' Starts at state 1, substate 0; Timer2_Tick then sends one step per tick.
            CO_Configure_1 = True
            CO_ConfigState_1 = 1
            CO_ConfigSubState_1 = 0
            btnConfigure.Enabled = False
        Else
            ' The records are created before the messages are built and sent, so the part's
            ' outputs exist with nothing set while it is being configured.
            CreateOutputRecords()
            ConfigFrames = BuildConfigMessages()
            If HardwareID = ID_40010_1 Then
                CnfgState_ID_40010_1 = 0
                SendConfigStep_ID_40010_1()
            Else
                ' Entries whose first data byte is zero are skipped; the rest are sent back to
                ' back without waiting for any reply.
                For Each Message In ConfigFrames
                    If Message.Data(0) <> 0 Then SendConfigFrame(Message)
                Next
            End If
        End If
    End Sub

    ''' <summary>The configuration messages of the last J1939 or DP Logic Configure.</summary>
    Private ConfigFrames() As CAN_Record
    ''' <summary>
    ''' 40010-01: CnfgState_ID_40010_1 when its last configuration message went out, or -1 when
    ''' no sequence runs.
    ''' </summary>
    Private ConfigWaitState As Integer = -1

    ''' <summary>Sends one configuration message, first making it the one the reply check expects.</summary>
    Private Sub SendConfigFrame(ByVal Message As CAN_Record)
        ' CnfgDataOut and SendingConfig are set before TxRS232, so a reply that arrives right
        ' after sending is checked against this message.
        CnfgDataOut = Message.Data
        SendingConfig = True
        TxRS232(New Byte() {Message.CAN_ID_0, Message.CAN_ID_1, Message.CAN_ID_2, Message.CAN_ID_3}, Message.Data, False)
    End Sub

    ''' <summary>
    ''' Sends the next 40010-01 configuration message in the order its replies advance
    ''' CnfgState_ID_40010_1 (0x53 to 1, 0x54 to 2, 0x55 to 3, 0x5B to 4, 0x52 to 5), from the
    ''' current state on and skipping messages this part does not build. With none left the
    ''' sequence ends.
    ''' </summary>
    Private Sub SendConfigStep_ID_40010_1()
        ' Trace: with the state at 2 and no 0x55 message built, the loop finds 0x5B, records 2 as
        ' the wait state and sends it; its reply moves the state to 4, which differs from 2, so
        ' the next tick's call starts at index 4 and sends 0x52.
        Dim Order() As Byte = {&H53, &H54, &H55, &H5B, &H52}
        ' The loop starts at the current state, so replies that move the state on skip the steps
        ' already acknowledged; a state of 5 or more finds nothing and ends the sequence.
        For s As Integer = CnfgState_ID_40010_1 To Order.Length - 1
            For Each Message In ConfigFrames
                If Message.Data(0) = Order(s) Then
                    ConfigWaitState = CnfgState_ID_40010_1
                    SendConfigFrame(Message)
                    Exit Sub
                End If
            Next
        Next
        ' Ending clears both flags, which stops Timer2_Tick from calling this again.
        ConfigWaitState = -1
        SendingConfig = False
    End Sub

    ''' <summary>
    ''' Creates, with no output set, the output records the part's UpdateOutput blocks write, unless
    ''' an earlier Configure already did. TransmitTask sends them from then on.
    ''' </summary>
    Private Sub CreateOutputRecords()
        ' The control record is created for every part; the PWM records only for parts whose
        ' output blocks use them, and parts 2, 5 and 42 to 45 get only this one.
        CreateOutputRecord(MSG_J939_CTRL, MSG_J1939_CTRL_ID)
        Select Case HardwareID
            Case 1, 3, 4, 7
                CreateOutputRecord(MSG_J939_PWM1, MSG_J1939_PWM1_ID)
                CreateOutputRecord(MSG_J939_PWM2, MSG_J1939_PWM2_ID)
                If HardwareID = 3 Then
                    CreateOutputRecord(MSG_J939_PWM3, MSG_J1939_PWM3_ID)
                    CreateOutputRecord(MSG_J939_PWM4, MSG_J1939_PWM4_ID)
                End If
            Case 41
                CreateOutputRecord(MSG_J939_PWM1_AUXIO6, MSG_J1939_PWM2_AUXIO6_ID)
            Case 81
                CreateOutputRecord(MSG_J939_PWM1_AUXIO7, MSG_J1939_PWM1_AUXIO7_ID)
        End Select
    End Sub

    ''' <summary>
    ''' The record name is the duplicate check, so repeated Configure clicks reuse the existing
    ''' record.
    ''' </summary>
    Private Sub CreateOutputRecord(ByVal id() As Byte, ByVal recName As String)
        If CheckIfCANRecordExists(recName) = -1 Then
            ' AddressOffset is added to the destination byte: with base 217 and offset 1 the
            ' record addresses 218. The sum must fit a byte, and eight zero data bytes mean no
            ' output set.
            CreateCANRecord(New Byte() {id(0), id(1), id(2) + AddressOffset, id(3)}, New Byte(7) {}, AddressOffset, recName)
        End If
    End Sub

#End Region

#Region "Timer for Configure, Threshold, and PDO"

    ''' <summary>
    ''' All CANopen work here happens only while HardwareType is CANOpen; the 40010-01 check at the
    ''' end runs for every type.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        Dim val As Integer
        Dim PDOCount As Integer

        If HardwareType = BlockTypes.CANOpen Then

            'Send out Parameters
            If CO_Configure_1 Then

                Send_CANopen_Configuration_1()

                Select Case CO_ConfigState_1
                    Case 1
                        Select Case HardwareID
                            Case 1
                                ' PDOCount is a local that starts at 0 on each tick, so parts
                                ' outside 1 to 5 leave state 1 on the first tick, because the
                                ' substate starts at 0.
                                PDOCount = 5
                            Case 2
                                PDOCount = 4
                            Case 3
                                PDOCount = 4
                            Case 4
                                PDOCount = 4
                            Case 5
                                PDOCount = 3
                        End Select

                        ' Trace for part 1: substate 0 to 5 are sent on six ticks; at 5 the state
                        ' becomes 2 and the substate 0, and the increment at the end makes it 1,
                        ' so later states start at substate 1, not 0.
                        If CO_ConfigSubState_1 = PDOCount Then
                            CO_ConfigState_1 = CO_ConfigState_1 + 1
                            CO_ConfigSubState_1 = 0
                        End If

                    Case 2
                        If HardwareID <> 5 Then
                            ' For parts other than 5 this state sends substates 1 to 8 on eight
                            ' ticks; part 5 sends one step and moves on.
                            If CO_ConfigSubState_1 = 8 Then
                                CO_ConfigState_1 = CO_ConfigState_1 + 1
                                CO_ConfigSubState_1 = 0
                            End If
                        Else
                            CO_ConfigState_1 = CO_ConfigState_1 + 1
                            CO_ConfigSubState_1 = 0
                        End If

                    Case 3
                        Select Case HardwareID
                            Case 1, 4
                                If CO_ConfigSubState_1 = 16 Then
                                    CO_ConfigState_1 = CO_ConfigState_1 + 1
                                    CO_ConfigSubState_1 = 0
                                End If
                            Case 3
                                'Three Thresholds 16uint=32
                                If CO_ConfigSubState_1 = 32 Then
                                    CO_ConfigState_1 = CO_ConfigState_1 + 1
                                    CO_ConfigSubState_1 = 0
                                End If
                            Case Else
                                CO_ConfigState_1 = CO_ConfigState_1 + 1
                                CO_ConfigSubState_1 = 0
                        End Select

                    Case 4
                        ' Parts 1 and 2 send substates 1 and 2 here before moving on; the others
                        ' spend one tick.
                        If HardwareID = 1 Or HardwareID = 2 Then
                            'This state requires 2 PDO's
                            If CO_ConfigSubState_1 = 2 Then
                                CO_ConfigState_1 = CO_ConfigState_1 + 1
                                CO_ConfigSubState_1 = 0
                            End If
                        Else
                            CO_ConfigState_1 = CO_ConfigState_1 + 1
                            CO_ConfigSubState_1 = 0
                        End If

                    Case 5
                        Select Case HardwareID
                            Case 3, 4, 5
                                'Two Thresholds
                                'This state requires 2 PDOs
                                If CO_ConfigSubState_1 = 2 Then
                                    CO_ConfigState_1 = CO_ConfigState_1 + 1
                                    CO_ConfigSubState_1 = 0
                                End If
                            Case Else
                                CO_ConfigState_1 = CO_ConfigState_1 + 1
                                CO_ConfigSubState_1 = 0
                        End Select

                    ' States 6, 7 and 9 take one tick for every part; state 8 takes two.
                    Case 6
                        'Calibration reference junction
                        CO_ConfigState_1 = CO_ConfigState_1 + 1
                        CO_ConfigSubState_1 = 0

                    Case 7
                        'Calibration Hi Res
                        CO_ConfigState_1 = CO_ConfigState_1 + 1
                        CO_ConfigSubState_1 = 0

                    Case 8
                        'TC Configuration
                        If CO_ConfigSubState_1 = 2 Then
                            CO_ConfigState_1 = CO_ConfigState_1 + 1
                            CO_ConfigSubState_1 = 0
                        End If

                    Case 9
                        'Input Filter
                        CO_ConfigState_1 = CO_ConfigState_1 + 1
                        CO_ConfigSubState_1 = 0

                    ' Part 1 stays until substate 8 and part 2 until 16; any other part moves on
                    ' after one tick. States above 10 match no Case, so the state stays as it is
                    ' and only the substate keeps counting.
                    Case 10

                        'Impact Mode (only for 44010 or 44016)
                        Select Case HardwareID
                            Case 1
                                'One PDO after Transmit Mode parameter
                                'This does not require configuration, the reception
                                'of one PDO is enough
                                If CO_ConfigSubState_1 = 8 Then
                                    CO_ConfigState_1 = CO_ConfigState_1 + 1
                                    CO_ConfigSubState_1 = 0
                                End If
                            Case 2
                                'Two PDO's after Transmit Mode parameter
                                'To configure the second PDO (PDOEnable=True by default for TPDO4)
                                'it is transmission frequency is set by writing parameter 0x1804:03
                                If CO_ConfigSubState_1 = 16 Then
                                    CO_ConfigState_1 = CO_ConfigState_1 + 1
                                    CO_ConfigSubState_1 = 0
                                End If
                            Case Else
                                'This option should not be chosen by the GUI
                                CO_ConfigState_1 = CO_ConfigState_1 + 1
                                CO_ConfigSubState_1 = 0
                        End Select
                End Select
                'Wait for at least one cycle time to send the next configuration message
                CO_ConfigSubState_1 = CO_ConfigSubState_1 + 1
            End If

            ' The second sequence has no substates: its state goes up by one on every tick while
            ' CO_Configure_2 is set.
            If CO_Configure_2 Then
                Send_CANopen_Configuration_2()
                CO_ConfigState_2 = CO_ConfigState_2 + 1
            End If

            'Send PDO's once/2sec
            If PDOTimeCount >= 2 Then
                PDOTimeCount = 0
                If HardwareType = BlockTypes.CANOpen Then
                    If OperationalState = True Then
                        ' Part 3 writes PDOs 1 to 5, part 4 PDOs 1 to 4, part 1 PDOs 1 to 3, and
                        ' parts 2 and 5 PDO 1 only.
                        Select Case HardwareID
                            Case 1
                                WritePDO(1)
                                WritePDO(2)
                                WritePDO(3)
                            Case 2
                                WritePDO(1)
                            Case 3
                                WritePDO(1)
                                WritePDO(2)
                                WritePDO(3)
                                WritePDO(4)
                                WritePDO(5)
                            Case 4
                                WritePDO(1)
                                WritePDO(2)
                                WritePDO(3)
                                WritePDO(4)
                            Case 5
                                WritePDO(1)
                        End Select
                    End If
                End If
            Else
                PDOTimeCount = PDOTimeCount + 1
            End If

            ' Polling only runs while Configure is enabled, so it pauses during a CANopen
            ' configuration, which disables the button until sequence 2 ends.
            If btnConfigure.Enabled Then
                If Connected Then
                    ' While connected and the Configure button is enabled, device info is
                    ' requested every 21st tick, starting again from index 0x1008 and going on to
                    ' 0x1009 and 0x100A. The save and restore buttons reset this count so a poll
                    ' does not follow right after them.
                    If DeviceInfoTime >= CO_DEVICEINFOTIMEOUT Then
                        DeviceInfoTime = 0
                        CO_Index = &H1008&
                        CO_DeviceName_No = 0
                        CO_InfoState = 1
                        Getallinfo = True
                        CANopen_GetDeviceInfo()
                    Else
                        DeviceInfoTime += 1
                    End If

                End If

            End If

            'Check TPDO timeout Flags
            For val = 0 To 10
                ' Each TPDO timeout counts down one per tick and stops at zero; indices 0 to 10
                ' require CANopen_TPDO to have at least eleven entries.
                If CANopen_TPDO(val).Timeout > 0 Then
                    CANopen_TPDO(val).Timeout -= 1
                End If
            Next

        End If

        ' 40010-01 configuration: the next message goes out once the reply check has moved
        ' CnfgState_ID_40010_1 on. A mismatching reply clears SendingConfig, which stops it.
        If ConfigWaitState <> -1 Then
            ' ConfigWaitState is -1 whenever no 40010-01 sequence is running, so this block does
            ' nothing for other parts.
            If Not SendingConfig Then
                ConfigWaitState = -1
            ElseIf CnfgState_ID_40010_1 <> ConfigWaitState Then
                SendConfigStep_ID_40010_1()
            End If
        End If

    End Sub
#End Region
#Region "NodeID OTA Change"
    ''' <summary>
    ''' Under CANopen the node ID doubles as AddressOffset, so the save and restore frames go to
    ''' 0x600 plus this value; for other types the spin box has no effect here.
    ''' </summary>
    Private Sub numNodeID_ValueChanged(sender As Object, e As EventArgs) Handles numNodeID.ValueChanged
        If HardwareType = BlockTypes.CANOpen Then
            AddressOffset = numNodeID.Value
        End If
    End Sub
#End Region

#Region "Hardware Set up functions"
    ''' <summary>
    ''' IDs are four bytes, priority/data-page byte first: 0x18 is priority 6. In the 0xFF broadcast
    ''' messages the block is the source, so the last byte is its base address; in the 0xA0 to 0xA6
    ''' and 0xEF messages byte 2 is the destination and byte 3 the source.
    ''' </summary>
    Sub UpdateCANAddresses()
        ' Status is addressed to the controller and sent by the block: with ControllerAddress set
        ' and base 224 the ID ends in the controller address, then 224.
        MSG_J939_STATUS = {&H18, &HEF, ControllerAddress, BlockBaseAddress}
        MSG_J939_DPLF1 = {&H18, &HFF, &HFB, BlockBaseAddress}
        MSG_J939_DPLF2 = {&H18, &HFF, &HFC, BlockBaseAddress}
        MSG_J939_DPLT1 = {&H18, &HFF, &HF3, BlockBaseAddress}
        MSG_J939_DPLT2 = {&H18, &HFF, &HF4, BlockBaseAddress}
        MSG_J939_DPLT3 = {&H18, &HFF, &HFD, BlockBaseAddress}
        MSG_J939_DIGIN = {&H18, &HFF, &H15, BlockBaseAddress}
        MSG_J939_AD2 = {&H18, &HFF, &H16, BlockBaseAddress}
        MSG_J939_AD3 = {&H18, &HFF, &H17, BlockBaseAddress}
        MSG_J939_AD4 = {&H18, &HFF, &H18, BlockBaseAddress}
        MSG_J939_AD5 = {&H18, &HFF, &H19, BlockBaseAddress}
        MSG_J939_FREQSTATUS_2 = {&H18, &HFF, &H1A, BlockBaseAddress}
        MSG_J939_FREQSTATUS = {&H18, &HFF, &H1B, BlockBaseAddress}
        ' Commands from the controller to the block use the base address here; CreateOutputRecord
        ' adds AddressOffset to this destination byte when it creates the records that are sent.
        MSG_J939_CTRL = {&H18, &HA0, BlockBaseAddress, ControllerAddress}
        MSG_J939_PWM1 = {&H18, &HA1, BlockBaseAddress, ControllerAddress}
        MSG_J939_PWM2 = {&H18, &HA2, BlockBaseAddress, ControllerAddress}
        MSG_J939_PWM3 = {&H18, &HA3, BlockBaseAddress, ControllerAddress}
        MSG_J939_PWM4 = {&H18, &HA4, BlockBaseAddress, ControllerAddress}
        MSG_J939_PWM1_AUXIO7 = {&H18, &HA5, BlockBaseAddress, ControllerAddress}
        MSG_J939_PWM1_AUXIO6 = {&H18, &HA6, BlockBaseAddress, ControllerAddress}

    End Sub
#End Region

End Class
