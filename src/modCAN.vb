' Connects the application to a CAN bus through either a serial USB gateway or a PCAN adapter
' driven by PCANBasic. It keeps a table of outgoing frames that are sent periodically and a keyed
' collection holding the latest frame for each received ID. ConnectCOM finds and opens the gateway
' port, then starts COMService, which calls ReceiveTask about every millisecond and TransmitTask
' once more than 50 ms have passed. Gateway frames decoded by ReceiveTask, and PCAN frames read
' through ReadMessages, both end in ProcessCANMessage. SerialLock serialises serial port access,
' and InitStructures must run before the record table is used.
Imports System.Threading
Imports System.IO.Ports
Imports System.BitConverter
Imports System.Windows.Forms
Imports System.Collections
Imports System.Runtime.InteropServices
Imports elveTec.Peak.Can.Basic

Public Module modCAN

    ''' <summary>
    ''' Copied into a received message's Timeout every time that frame arrives, for both new and
    ''' updated entries in IncomingCANMessages.
    ''' </summary>
    Public CAN_MESSAGE_TIMEOUT As Integer = 100
    ''' <summary>
    ''' This is an upper bound, not a count. CAN_Records is declared with it, so the table has 512
    ''' slots indexed 0 to 511, and InitStructures loops to the same bound. The array is sized once
    ''' when the module initialises, so changing this field later does not resize it.
    ''' </summary>
    Public CAN_MESSAGEID_COUNT As Integer = 511

    ''' <summary>
    ''' Periodic transmit table. A slot named "EMPTY" is free, and TransmitTask sends every other
    ''' slot on each cycle. CAN_Record is a structure, so changes must be written through
    ''' CAN_Records(i); a For Each variable is a copy, although it still shares the same Data array.
    ''' </summary>
    Public CAN_Records(CAN_MESSAGEID_COUNT) As CAN_Record

    ''' <summary>
    ''' 224 is 0xE0, the block's source address before AddressOffset is added, and 209 is 0xD1, the
    ''' controller's address. The MSG_J939_* arrays below copy these values when the module
    ''' initialises, so assigning new values here later leaves those arrays unchanged.
    ''' </summary>
    Public BlockBaseAddress As Integer = 224
    Public ControllerAddress As Integer = 209


    ''' <summary>
    ''' Progress text set while ports are searched and when the link connects or disconnects.
    ''' </summary>
    Public TransferStatusMsg As String

    'LED Definitions
    'Bit-Pair 0
    Public Const BIT_PAIR_0               As Byte = 1 '    0x0001
    ''' <summary>
    ''' Each pair uses two adjacent bits of one status byte: the lower bit is the plain flag and the
    ''' upper bit the FAULT flag. *_BITS is the OR of the two and serves as the pair's mask, for
    ''' example 4 Or 8 = 12 for pair 1.
    ''' </summary>
    Public Const BIT_PAIR_0_FAULT         As Byte = 2 ' 0x0002
    Public Const BIT_PAIR_0_BITS          As Byte = 3 '0x0003
     
    'Bit-Pair 1
    Public Const BIT_PAIR_1               As Byte = 4 ' 0x0004
    Public Const BIT_PAIR_1_FAULT         As Byte = 8 ' 0x0008
    Public Const BIT_PAIR_1_BITS          As Byte = 12 '0x000C
     
    'Bit-Pair 2
    Public Const BIT_PAIR_2               As Byte = 16  '0x0010
    Public Const BIT_PAIR_2_FAULT        As Byte = 32 ' 0x0020
    Public Const BIT_PAIR_2_BITS         As Byte = 48 ' 0x0030
     
    'Bit-Pair 3
    Public Const BIT_PAIR_3              As Byte = 64 ' 0x0040
    Public Const BIT_PAIR_3_FAULT        As Byte = 128 ' 0x0080
    Public Const BIT_PAIR_3_BITS         As Byte = 192 ' 0x00C0
     
    'LED Output Status Byte
    Public Const BP_1                    As Byte = 1 ' 0x01
    ''' <summary>
    ''' BP_1 is bit 0 and each following constant doubles, up to BP_8 at bit 7 (128).
    ''' </summary>
    Public Const BP_2                    As Byte = 2
    Public Const BP_3                    As Byte = 4
    Public Const BP_4                    As Byte = 8
    Public Const BP_5                    As Byte = 16
    Public Const BP_6                    As Byte = 32
    Public Const BP_7                    As Byte = 64
    Public Const BP_8                    As Byte = 128 ' 0x80
         
    ''' <summary>
    ''' The thread created here is never started; ConnectCOM replaces it with a new COMService
    ''' thread on every connect.
    ''' </summary>
    Public txThread As Thread = New Thread(AddressOf COMService)
    ''' <summary>
    ''' Number of bytes taken from the port by the most recent ReceiveTask read.
    ''' </summary>
    Public BuffCount As Integer = 0

    ''' <summary>
    ''' Added to BlockBaseAddress when received IDs are matched, and appended to record names. With
    ''' an offset of 2, for example, the expected block source address is 226 (0xE2).
    ''' </summary>
    Public AddressOffset As Integer
    Public CAN1Baud As Integer = 250000
    Public PCANMissing As Boolean 'Stops the user from doing the PCAN search if the module fails to load (assuming no peak card)
    ''' <summary>
    ''' ProcessCANMessage reloads this with NODE_TIMEOUT whenever the block's status frame arrives.
    ''' </summary>
    Public NodeTimeout As Integer
    Public HoldForConfig As Boolean

    Public Const MSG_J1939_CTRL_ID As String = "OutputControl"
    Public Const MSG_J1939_PWM1_ID As String = "PWM1"
    Public Const MSG_J1939_PWM2_ID As String = "PWM2"
    Public Const MSG_J1939_PWM3_ID As String = "PWM3"
    Public Const MSG_J1939_PWM4_ID As String = "PWM4"
    Public Const MSG_J1939_PWM1_AUXIO7_ID As String = "PWM1_AUXIO7"
    Public Const MSG_J1939_PWM2_AUXIO6_ID As String = "PWM1_AUXIO6"

    ''' <summary>
    ''' ID sent in legacy mode for the gateway's own bit-rate command. SendBaudRate fills
    ''' CANBaudData for it.
    ''' </summary>
    Public CANBaudAddress() As Byte = {255, 254, 39, 174}        'Set Baud
    Public CANBaudData(7) As Byte
    ''' <summary>
    ''' A legacy frame is always 15 bytes: a start byte, four ID bytes, a length byte, eight data
    ''' bytes and a stop byte. FindUCG uses this size as its receive threshold, and CheckOpenPort
    ''' reads exactly this many bytes per reply.
    ''' </summary>
    Public InputDataLen As Integer = 15
    ''' <summary>
    ''' Framing bytes for the escaped format. A frame opens with StartByte and closes with StopByte,
    ''' and any body byte equal to one of these three is sent with EscByte in front of it.
    ''' </summary>
    Public StartByte As Byte = &H24
    Public StopByte As Byte = &H25
    Public EscByte As Byte = &H26

    ''' <summary>
    ''' Gateway control commands, always sent in legacy mode to this ID. The first data byte selects
    ''' the action and the other seven bytes are zero.
    ''' </summary>
    Public USBControlAddress() As Byte = {&HFF, &HFE, &H27, &HAD}  'Set Relay
    Public RelayOFFMsgData() As Byte = {&H1, &H0, &H0, &H0, &H0, &H0, &H0, &H0}   'Relay OFF
    Public RelayONMsgData() As Byte = {&H2, &H0, &H0, &H0, &H0, &H0, &H0, &H0}   'Relay ON
    Public DM13ONData() As Byte = {&H3, &H0, &H0, &H0, &H0, &H0, &H0, &H0}  'Enables Standard 11 bit addressing
    Public DM13OFFData() As Byte = {&H4, &H0, &H0, &H0, &H0, &H0, &H0, &H0}  'Disables Standard 11 bit addressing

    ''' <summary>
    ''' Shared by port probing, the service thread and every sender. While connected, any read,
    ''' write or close must hold SerialLock.
    ''' </summary>
    Public SerialPort1 As New SerialPort()
    Private SerialLock As New Object()

    ''' <summary>
    ''' Scratch buffers that TransmitTask reallocates for each record before passing them to
    ''' TxRS232.
    ''' </summary>
    Private CANMessageData(7) As Byte
    Private CANMessageID(3) As Byte

    ''' <summary>
    ''' ID bytes are in J1939 order: priority byte, PDU format, PDU specific (here the destination)
    ''' and source address. This status frame travels from the block (224) to the controller (209).
    ''' ProcessCANMessage compares bytes 1 and 3, plus AddressOffset, against incoming IDs.
    ''' </summary>
    Public MSG_J939_STATUS() As Byte = {&H18, &HEF, ControllerAddress, BlockBaseAddress}

    ''' <summary>
    ''' Broadcast frames from the block. PDU format 0xFF makes byte 2 a group extension rather than
    ''' a destination, and byte 3 is the block's base source address.
    ''' </summary>
    Public MSG_J939_DPLF1() As Byte = {&H18, &HFF, &HFB, BlockBaseAddress}
    Public MSG_J939_DPLF2() As Byte = {&H18, &HFF, &HFC, BlockBaseAddress}
    Public MSG_J939_DPLT1() As Byte = {&H18, &HFF, &HF3, BlockBaseAddress}
    Public MSG_J939_DPLT2() As Byte = {&H18, &HFF, &HF4, BlockBaseAddress}
    Public MSG_J939_DPLT3() As Byte = {&H18, &HFF, &HFD, BlockBaseAddress}
    Public MSG_J939_DIGIN() As Byte = {&H18, &HFF, &H15, BlockBaseAddress}

    Public MSG_J939_AD2() As Byte = {&H18, &HFF, &H16, BlockBaseAddress}
    Public MSG_J939_AD3() As Byte = {&H18, &HFF, &H17, BlockBaseAddress}
    Public MSG_J939_AD4() As Byte = {&H18, &HFF, &H18, BlockBaseAddress}
    Public MSG_J939_AD5() As Byte = {&H18, &HFF, &H19, BlockBaseAddress}

    Public MSG_J939_FREQSTATUS() As Byte = {&H18, &HFF, &H1B, BlockBaseAddress}
    Public MSG_J939_FREQSTATUS_2() As Byte = {&H18, &HFF, &H1A, BlockBaseAddress}
    ''' <summary>
    ''' First data byte of Set Source Address, sent to the block's address as the destination of
    ''' {&amp;H18, &amp;HEF, destination, ControllerAddress} with the new address in the second byte. It
    ''' stands clear of the configuration commands 0x52 to 0x5B.
    ''' </summary>
    Public Const MSG_J939_SETSA As Byte = &H5C

    ' Output records (MSG_J1939_*_ID) from the controller to the block: priority 6, PDU1 PGNs
    ' 0xA000 to 0xA600 with the block as destination; Configure adds AddressOffset to byte 2.
    Public MSG_J939_CTRL() As Byte = {&H18, &HA0, BlockBaseAddress, ControllerAddress}
    Public MSG_J939_PWM1() As Byte = {&H18, &HA1, BlockBaseAddress, ControllerAddress}
    Public MSG_J939_PWM2() As Byte = {&H18, &HA2, BlockBaseAddress, ControllerAddress}
    Public MSG_J939_PWM3() As Byte = {&H18, &HA3, BlockBaseAddress, ControllerAddress}
    Public MSG_J939_PWM4() As Byte = {&H18, &HA4, BlockBaseAddress, ControllerAddress}
    Public MSG_J939_PWM1_AUXIO7() As Byte = {&H18, &HA5, BlockBaseAddress, ControllerAddress}
    Public MSG_J939_PWM1_AUXIO6() As Byte = {&H18, &HA6, BlockBaseAddress, ControllerAddress}

    ''' <summary>
    ''' Gateway-level frames sent only in legacy mode by LegacyBootload. The ON pair prompts the
    ''' reply that CheckOpenPort waits for, and the OFF pair ends the probe.
    ''' </summary>
    Private SendLBootload() As Byte = {&HFF, &HFF, &H1, &H69}
    Private LBootload_ON() As Byte = {&H43, &H0, &H0, &H2, &H0, &H0, &H0, &H42}
    Private StopLBootload() As Byte = {&HFF, &HFF, &H2, &H69}
    Private LBootload_OFF() As Byte = {&H43, &H0, &H0, &H0, &H0, &H0, &H0, &H43}


    'XCP Logger Only

    Public Connected As Boolean
    ''' <summary>
    ''' SearchForPCAN sets this to the last attached channel it finds. All PCAN reads, writes and
    ''' trace settings use it.
    ''' </summary>
    Public m_PcanHandle As UInt16
    Public m_Baudrate As Peak.Can.Basic.TPCANBaudrate
    Public m_HwType As TPCANType
    Private m_IsFD As Boolean
    ''' <summary>
    ''' Display list of MessageStatus entries, one per ID and message type. MessageToList guards it
    ''' with its SyncRoot.
    ''' </summary>
    Private m_LastMsgsList As ArrayList
    Private m_ReadDelegate As ReadDelegateHandler
    Public m_ReadThread As Thread
    Private m_ReceiveEvent As System.Threading.AutoResetEvent
    ''' <summary>
    ''' Fixed list of non-plug-and-play handles, filled by InitializePCANComponents.
    ''' </summary>
    Private m_NonPnPHandles As UInt16()

    ''' <summary>
    ''' Must run before any record is created and before TransmitTask runs. It sets every one of the
    ''' 512 slots to the free marker (name "EMPTY", ID bytes 255, offset -1) and gives each slot an
    ''' 8-byte Data array, which CreateCANRecord writes into without allocating one. Index is
    ''' assigned only here and stays equal to the slot number.
    ''' </summary>
    Public Sub InitStructures()
        Dim i As Integer
        For i = 0 To CAN_MESSAGEID_COUNT
            CAN_Records(i).Index = i
            CAN_Records(i).Name = "EMPTY"
            CAN_Records(i).Timeout = 255
            CAN_Records(i).CAN_ID_0 = 255
            CAN_Records(i).CAN_ID_1 = 255
            CAN_Records(i).CAN_ID_2 = 255
            CAN_Records(i).CAN_ID_3 = 255
            CAN_Records(i).Offset = -1
            ReDim CAN_Records(i).Data(7)
        Next
    End Sub

    ''' <summary>
    ''' Frees one slot by restoring the markers that InitStructures sets, so TransmitTask stops
    ''' sending it and GetFreeCANRecord can hand it out again. Index is left as it was. A new Data
    ''' array replaces the old one, so a copy taken earlier keeps the old bytes.
    ''' </summary>
    Public Sub ClearRecord(index As Integer)
        CAN_Records(index).Name = "EMPTY"
        CAN_Records(index).Timeout = 255
        CAN_Records(index).CAN_ID_0 = 255
        CAN_Records(index).CAN_ID_1 = 255
        CAN_Records(index).CAN_ID_2 = 255
        CAN_Records(index).CAN_ID_3 = 255
        CAN_Records(index).Offset = -1
        ReDim CAN_Records(index).Data(7)
    End Sub

    ''' <summary>
    ''' With State True, finds the gateway by scanning COM1 to COM64 or on the configured ComPort,
    ''' opens the port, starts COMService, then sends DM13 off and the bit rate. With False, it
    ''' clears Connected, sends relay-off and DM13-off while the port is still open, then closes the
    ''' port under SerialLock. Holding the lock means the close cannot land in the middle of a
    ''' ReceiveTask read. COMService ends once the port is closed and Connected is False.
    ''' </summary>
    Public Sub ConnectCOM(State As Boolean)

        If State = True Then
            If AutoCOMPort = True Then

                Dim found As Boolean = False
                ' The first port whose probe succeeds is used. TransferStatusMsg names each port
                ' as it is tried.
                For i = 1 To 64
                    TransferStatusMsg = "Searching COM" & i
                    If FindUCG(i) = True Then
                        ComPort = i
                        found = True
                        Exit For
                    End If
                Next

                If found = False Then
                    MsgBox("Can not auto detect CAN Relay Device", vbExclamation)
                    ' Both probe failures jump to DevNotFound, which marks the link as
                    ' disconnected.
                    GoTo DevNotFound
                End If

            Else

                If FindUCG(ComPort) = False Then
                    MsgBox("Can not detect CAN Relay Device On COM: " & ComPort, vbExclamation)
                    GoTo DevNotFound
                End If
            End If


            If OpenRS232(ComPort, True) = True Then
                TransferStatusMsg = "Connected COM: " & ComPort

                ' A new Thread object is needed on every connect because a thread that has
                ' finished cannot be started again.
                txThread = New Thread(AddressOf COMService)
                txThread.Priority = ThreadPriority.Normal
                txThread.Start()
                ' These frames are sent after the service thread has started; SerialLock
                ' serialises them with the thread's reads.
                TxRS232(USBControlAddress, DM13OFFData, True)
                SendBaudRate(MyBitRate)

                Connected = True
            Else
                MsgBox("Can not open COM: " & ComPort, vbExclamation)
            End If

            ' A successful connect and a failed port open both leave here, so neither reaches the
            ' DevNotFound reset.
            Exit Sub
        Else

            Connected = False
            Threading.Thread.Sleep(50)
            TxRS232(USBControlAddress, RelayOFFMsgData, True)
            TxRS232(USBControlAddress, DM13OFFData, True)
            SyncLock SerialLock
                OpenRS232(ComPort, False)
            End SyncLock

        End If

' Reached after either probe failure and after a normal disconnect.
DevNotFound:
        Connected = False
        TransferStatusMsg = "Disconnected"


    End Sub

    ''' <summary>
    ''' Probes one port: opens it at 115200 baud, runs CheckOpenPort, then closes it, so a completed
    ''' probe leaves the port closed. If SerialPort1 is already open, the probe is skipped and False
    ''' is returned. Any exception, such as a port that does not exist, closes the port if it is
    ''' open and returns False.
    ''' </summary>
    Private Function FindUCG(ByVal port As Short) As Boolean

        Dim status As Boolean = False
        Dim portStr As String = "COM" & port.ToString

        Try
            ' exit if selected port is already open 
            If Not SerialPort1.IsOpen Then

                SerialPort1.PortName = portStr   'portstring will have the desired com port
                SerialPort1.BaudRate = 115200
                SerialPort1.ReceivedBytesThreshold = InputDataLen   'set the receive buffer size 
                SerialPort1.RtsEnable = False 'no need for request to send 
                SerialPort1.Handshake = Handshake.None   'no need for flow control since data is sent by ardunio slowly
                SerialPort1.Open()
                status = CheckOpenPort()
                SerialPort1.Close()  ' close the serial port 
            End If

            Return status
        Catch ex As Exception
            Try
                If SerialPort1.IsOpen Then SerialPort1.Close()
            Catch
            End Try
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Handshake with the gateway on the port FindUCG has opened. It turns the relay off and
    ''' LegacyBootload off, then repeatedly clears the input, sends LegacyBootload on and waits for
    ''' a 15-byte reply. The gateway counts as present when the reply starts with StartByte, 0x0C,
    ''' 0xFF, 0x01, 0x69, 0x08 and bytes 6 to 12 are all zero. Three bad headers or three timeouts
    ''' return False. LegacyBootload off is sent on every exit.
    ''' </summary>
    Private Function CheckOpenPort() As Boolean


        Dim RxBuff() As Byte
        ' Timeout counts empty polls within one attempt, Imeout counts attempts that timed out,
        ' and ErrorCode counts replies with a wrong header.
        Dim Timeout, Imeout, ErrorCode As Integer


        'Turn off the output relay
        TxRS232(USBControlAddress, RelayOFFMsgData, True)

        LegacyBootload(False)

GetStatus:
        ' Each attempt starts with an empty input buffer, so bytes left over from an earlier
        ' attempt or from another device are not read as the reply.
        SerialPort1.DiscardInBuffer()
        Thread.Sleep(10)

        Dim WaitForResponce As Boolean = True
        LegacyBootload(True)


        While WaitForResponce
            ' LegacyBootload(True) has already waited 200 ms between its two sends, so a live
            ' gateway's reply is usually waiting by the time polling starts.
            If SerialPort1.BytesToRead > 0 Then
                Timeout = 0
                Imeout = 0

                ReDim RxBuff(InputDataLen - 1)
                SerialPort1.Read(RxBuff, 0, RxBuff.Length)
                ' Exactly one legacy frame's worth of bytes is read; only its header bytes are
                ' compared here.
                If RxBuff(0) = StartByte And RxBuff(1) = &HC And RxBuff(2) = &HFF And RxBuff(3) = &H1 And RxBuff(4) = &H69 And RxBuff(5) = &H8 Then
                    'Filter out only the timeout or CAN Opened messages
                    If RxBuff(6) <> &H0 Or RxBuff(7) <> &H0 Or RxBuff(8) <> &H0 Or RxBuff(9) <> &H0 Or RxBuff(10) <> &H0 Or RxBuff(11) <> &H0 Or RxBuff(12) <> &H0 Then
                        ' A matching header with nonzero data is some other gateway report. It is
                        ' dropped and polling continues, and it does not count as an error.
                        Continue While
                    End If


                    WaitForResponce = False

                    Console.WriteLine("GATEWAY DETECTED: " & SerialPort1.PortName)
                    LegacyBootload(False)

                    Return True
                Else

                    Console.WriteLine("GATEWAY DETECT BAD RESPONCE: " & SerialPort1.PortName)

                    ErrorCode += 1
                    ' The probe ends after the third bad reply (ErrorCode 3). Earlier bad replies
                    ' restart from GetStatus.
                    If ErrorCode > 2 Then
                        Console.WriteLine("GATEWAY DETECT FAIL: " & SerialPort1.PortName)
                        LegacyBootload(False)
                        Return False
                    End If
                    GoTo GetStatus
                End If
            Else
                ' The polling loop has no sleep, so this limit counts loop passes, not
                ' milliseconds.
                Timeout = Timeout + 1
                If Timeout > 100 Then
                    Imeout = Imeout + 1
                    ' After the third timeout (Imeout 3) the probe fails. Earlier timeouts restart
                    ' from GetStatus with a fresh request.
                    If Imeout > 2 Then
                        Console.WriteLine("GATEWAY DETECT FAIL: " & SerialPort1.PortName)
                        LegacyBootload(False)
                        Return False
                    End If
                    Console.WriteLine("GATEWAY DETECT TIMEOUT: " & SerialPort1.PortName)
                    GoTo GetStatus
                End If
            End If
        End While

        LegacyBootload(False)

        Return False

    End Function

    ''' <summary>
    ''' Sends the on or off command frame twice, 200 ms apart, in legacy mode so it always goes over
    ''' the serial port. The caller is blocked for at least 200 ms.
    ''' </summary>
    Private Sub LegacyBootload(Active As Boolean)
        If Active Then
            TxRS232(SendLBootload, LBootload_ON, True)
            Thread.Sleep(200)
            TxRS232(SendLBootload, LBootload_ON, True)
        Else
            TxRS232(StopLBootload, LBootload_OFF, True)
            Thread.Sleep(200)
            TxRS232(StopLBootload, LBootload_OFF, True)
        End If


    End Sub

    ''' <summary>
    ''' For one of nine supported rates, fills the first three bytes of CANBaudData with the
    ''' gateway's setting and sends them in legacy mode to CANBaudAddress. Bytes 3 to 7 keep
    ''' whatever they already held, which is zero unless something changed them. Any other rate,
    ''' such as 33333, sends nothing and raises no error.
    ''' </summary>
    Public Sub SendBaudRate(Rate As Integer)
        Dim valid As Boolean = True

        Select Case Rate
            Case 20000
                CANBaudData(0) = 39
                CANBaudData(1) = &HBF
                CANBaudData(2) = 7
            Case 50000
                CANBaudData(0) = 15
                CANBaudData(1) = &HBF
                CANBaudData(2) = 7
            Case 83333
                CANBaudData(0) = 9
                CANBaudData(1) = &HBE
                CANBaudData(2) = 7
            Case 100000
                CANBaudData(0) = 7
                CANBaudData(1) = &HBF
                CANBaudData(2) = 7
            Case 125000
                CANBaudData(0) = 7
                CANBaudData(1) = &HBA
                CANBaudData(2) = 7
            Case 250000
                CANBaudData(0) = 3
                CANBaudData(1) = &HBA
                CANBaudData(2) = 7
            Case 500000
                CANBaudData(0) = 1
                CANBaudData(1) = &HBA
                CANBaudData(2) = 7
            Case 800000
                CANBaudData(0) = 0
                CANBaudData(1) = &HBF
                CANBaudData(2) = 7
            Case 1000000
                CANBaudData(0) = 0
                CANBaudData(1) = &HBA
                CANBaudData(2) = 7
            Case Else
                valid = False
        End Select

        If valid = True Then
            TxRS232(CANBaudAddress, CANBaudData, True)
        End If

    End Sub

    ''' <summary>
    ''' When Value is True, opens SerialPort1 at 115200 baud on COM&lt;Port&gt; and discards both
    ''' buffers, so stale bytes never reach ReceiveTask. When Value is False, closes the port.
    ''' Opening a port that is already open does nothing and still returns True. Any error jumps to
    ''' ErrHandler and returns False.
    ''' </summary>
    Private Function OpenRS232(ByVal Port As Integer, ByVal Value As Boolean) As Boolean

        On Error GoTo ErrHandler
        Dim portStr As String = "COM" & Port.ToString

        If Value = True Then
            ' exit if selected port is already open 
            If Not SerialPort1.IsOpen Then

                SerialPort1.PortName = portStr   'portstring will have the desired com port
                SerialPort1.BaudRate = 115200
                SerialPort1.ReceivedBytesThreshold = 1   'set the receive buffer size 
                SerialPort1.RtsEnable = False 'no need for request to send 
                SerialPort1.Handshake = Handshake.None   'no need for flow control since data is sent by ardunio slowly
                SerialPort1.Open()
                SerialPort1.DiscardInBuffer()
                SerialPort1.DiscardOutBuffer()
            End If
        Else
            If SerialPort1.IsOpen = True Then
                SerialPort1.Close()
            End If

        End If

        Return True

ErrHandler:
        Return False
    End Function

    '---------------------------------------------------------------------------
    '   Name : TxRS232()  
    '   Date : 7/15/08
    '   Purpose : Send CAN messages over serial port formatted for CAN8 firmware
    '   Parameters : Sends CAN broadcast messages (format passed through address byte array)
    '---------------------------------------------------------------------------
    Public Sub TxRS232(ByVal address() As Byte, ByVal databytes() As Byte, ByVal LegacyMode As Boolean, Optional ByVal SID As Boolean = False, Optional ByVal Dlength As Integer = 8)
        ' There are two frame formats. Legacy mode sends the fixed 15-byte frame without escaping,
        ' so address needs four bytes and databytes at least eight, and the length byte is
        ' databytes.Length. Otherwise the frame is escaped, its length byte comes from Dlength
        ' rather than the array, and SID adds 128 to mark an 11-bit ID. ReceiveTask decodes that
        ' byte with the same bit-7 and low-nibble rules.
        Dim SendData() As Byte
        Dim index As Integer
        Dim DL As Byte
        Dim Header() As Byte
        Dim EndByte() As Byte
        Dim DataToSend() As Byte
        Dim FullData() As Byte
        ' Resume Next skips a failing statement and carries on, so a write error still reaches the
        ' Monitor.Exit that follows.
        On Error GoTo ErrHandler

        ' Non-legacy frames go to the PCAN adapter when UsePCAN is set. Legacy frames are commands
        ' for the gateway and always use the serial port.
        If UsePCAN = True And LegacyMode = False Then
            WriteFrame(address, databytes)
            Exit Sub
        End If

        ' Monitor.Enter is paired by hand with a Monitor.Exit on each exit path below, so any new
        ' exit path must release the lock too.
        Monitor.Enter(SerialLock)
        ' A frame sent while the port is closed is dropped without any error.
        If SerialPort1.IsOpen <> True Then
            Monitor.Exit(SerialLock)
            Exit Sub
        End If

        If LegacyMode = True Then


            DL = databytes.Length
            DataToSend = {StartByte, address(0), address(1), address(2), address(3), DL, databytes(0), databytes(1), databytes(2), databytes(3), databytes(4), databytes(5), databytes(6), databytes(7), StopByte}
            SerialPort1.Write(DataToSend, 0, DataToSend.Length)
            Monitor.Exit(SerialLock)
            ' Waits 1 ms after each frame, outside the lock.
            Thread.Sleep(1)

            Exit Sub

        End If

        index = 0
        ReDim SendData(index)

        DL = databytes.Length
        Header = {StartByte}
        EndByte = {StopByte}
        ' DL+5 entries: four ID bytes, one length byte and the data bytes.
        ReDim FullData(DL + 4)

        FullData(0) = address(0)
        FullData(1) = address(1)
        FullData(2) = address(2)
        FullData(3) = address(3)
        FullData(4) = Dlength
        If SID = True Then
            ' Sets bit 7; for example, a Dlength of 8 becomes 136 (0x88).
            FullData(4) += 128
        End If

        index = 5
        For Each item In databytes
            FullData(index) = item
            index += 1
        Next

        ' Escaping: a body byte of 0x25 is sent as 0x26 0x25, and 0x26 as 0x26 0x26, so the
        ' receiver never takes a data byte for a frame boundary.
        index = 0
        ' After the last ReDim Preserve, SendData always has one spare entry at the end, which is
        ' why the write below sends Length - 1 bytes.
        For Each itm In FullData
            If itm = StartByte Or itm = StopByte Or itm = EscByte Then
                SendData(index) = EscByte
                index += 1
                ReDim Preserve SendData(index)
            End If
            SendData(index) = itm
            index += 1
            ReDim Preserve SendData(index)
        Next

        ' All three writes happen under one lock, so no other frame can be inserted between the
        ' header, the body and the stop byte.
        SerialPort1.Write(Header, 0, Header.Length)
        SerialPort1.Write(SendData, 0, SendData.Length - 1)
        SerialPort1.Write(EndByte, 0, EndByte.Length)
        Monitor.Exit(SerialLock)
        Thread.Sleep(1)

        Exit Sub

ErrHandler:
        Resume Next

    End Sub


    ''' <summary>
    ''' Body of the service thread. It turns the relay on, then loops: ReceiveTask runs on every
    ''' pass, about 1 ms apart, and TransmitTask runs once more than 50 ms have passed since the
    ''' last transmit cycle. LastTick is Static, so its value carries over into the thread started
    ''' by the next connect.
    ''' </summary>
    Public Sub COMService()

        Static LastTick As Integer = 0
        Dim tmp As Integer

        If SerialPort1.IsOpen = True Then
            TxRS232(USBControlAddress, RelayONMsgData, True)
        End If

        ' The loop keeps running while the port is open or Connected is True, so the thread ends
        ' only after ConnectCOM has cleared Connected and closed the port.
        Do Until SerialPort1.IsOpen = False And Connected = False
            ' Masking off the sign bit keeps the tick value non-negative.
            tmp = Environment.TickCount And &H7FFFFFFF

            Thread.Sleep(1)

            ReceiveTask()
            If tmp - LastTick > 50 Then
                TransmitTask()
                LastTick = Environment.TickCount And &H7FFFFFFF
            End If
        Loop


    End Sub

    'Delcare receive buffers
    Public Sub ReceiveTask()

        ' This Static state carries a partial frame across calls, because one read can end in the
        ' middle of a frame. Rtmp is the position of the next unescaped byte: 0 for StartByte, 1
        ' to 4 for the ID, 5 for the length byte and 6 to 13 for data.
        Static FoundHeader As Boolean = False
        Static CloseFrameSeen As Boolean = False
        Static IEscaped As Boolean = False
        Static Rtmp As Integer = 0
        Static tmpCanFrame As CAN_Message = New CAN_Message

        Dim tmpbuf() As Byte
        Dim itm As Byte

        ' The whole parse, including ProcessCANMessage, runs under SerialLock, so senders wait
        ' until the batch just read has been handled.
        SyncLock SerialLock
        If SerialPort1.IsOpen = True Then

            If SerialPort1.BytesToRead > 0 Then

                BuffCount = SerialPort1.BytesToRead
                ReDim tmpbuf(BuffCount - 1)

                SerialPort1.Read(tmpbuf, 0, tmpbuf.Length)

                For Each itm In tmpbuf

                    Dim bufdata As Integer = itm

                    Select Case bufdata
                        Case StartByte
                            ' An escaped StartByte is a data value; clearing IEscaped lets the
                            ' storing step below keep it.
                            If IEscaped Then
                                IEscaped = False
                            Else
                                If FoundHeader Then
                                    'Completed unfinished frame, do nothing
                                Else
                                    ' A new frame starts only on an unescaped StartByte while no
                                    ' frame is open. A fresh CAN_Message is created so that the
                                    ' object passed on earlier is not overwritten.
                                    FoundHeader = True
                                    tmpCanFrame = New CAN_Message
                                End If
                            End If

                        Case StopByte
                            If IEscaped Then
                                IEscaped = False
                            Else
                                ' A StopByte outside an open frame is ignored.
                                If FoundHeader Then
                                    CloseFrameSeen = True
                                End If
                            End If

                        ' Two EscBytes in a row stand for one literal 0x26 data byte.
                        Case EscByte
                            If IEscaped Then
                                IEscaped = False
                            Else
                                IEscaped = True
                            End If


                        Case Else
                            'do nothing with these bytes
                    End Select

                    ' A byte is stored only inside an open frame, before the stop byte, and only
                    ' if it is not itself the escape prefix. For example, the body bytes 26 24
                    ' store 0x24 at the current position; the 26 is neither stored nor counted.
                    If FoundHeader = True And CloseFrameSeen = False And IEscaped = False Then

                        Select Case Rtmp
                            Case 1
                                tmpCanFrame.ID(0) = bufdata
                            Case 2
                                tmpCanFrame.ID(1) = bufdata
                            Case 3
                                tmpCanFrame.ID(2) = bufdata
                            Case 4
                                tmpCanFrame.ID(3) = bufdata

                            Case 5
                                ' The low four bits give the data length and bit 7 marks an 11-bit
                                ' ID, so 0x88 decodes as DL 8 with Standard11 True.
                                tmpCanFrame.DL = bufdata And &HF
                                If (bufdata And &H80) Then
                                    tmpCanFrame.Standard11 = True
                                Else
                                    tmpCanFrame.Standard11 = False
                                End If
                            Case 6
                                tmpCanFrame.Data(0) = bufdata
                            Case 7
                                tmpCanFrame.Data(1) = bufdata
                            Case 8
                                tmpCanFrame.Data(2) = bufdata
                            Case 9
                                tmpCanFrame.Data(3) = bufdata
                            Case 10
                                tmpCanFrame.Data(4) = bufdata
                            Case 11
                                tmpCanFrame.Data(5) = bufdata
                            Case 12
                                tmpCanFrame.Data(6) = bufdata
                            Case 13
                                tmpCanFrame.Data(7) = bufdata
                        End Select
                    End If

                    ' Escape prefixes do not advance the position, so escaped values land in the
                    ' same slots as unescaped ones.
                    If IEscaped = False And FoundHeader = True Then
                        Rtmp += 1
                    End If

                    ' An unescaped StopByte ends the frame: the state resets for the next frame
                    ' and the finished frame is passed on.
                    If FoundHeader = True And CloseFrameSeen = True And IEscaped = False Then

                        FoundHeader = False
                        CloseFrameSeen = False
                        Rtmp = 0

                        ' ID bytes arrive most significant first. Reversing them suits ToUInt32 on
                        ' a little-endian machine, so 18 FF 15 E0 gives 0x18FF15E0.
                        Dim newdata(3) As Byte

                        newdata(0) = tmpCanFrame.ID(3)
                        newdata(1) = tmpCanFrame.ID(2)
                        newdata(2) = tmpCanFrame.ID(1)
                        newdata(3) = tmpCanFrame.ID(0)

                        Dim li As UInt64 = ToUInt32(newdata, 0)
                        tmpCanFrame.iID = li

                        ProcessCANMessage(tmpCanFrame)

                    End If
                Next
            End If

        End If
        End SyncLock

    End Sub
    ''' <summary>
    ''' Sends every slot not named "EMPTY" once per call, in slot order, as non-legacy frames, so
    ''' each one goes to PCAN or out in the escaped serial format with length 8. HaltTxServer
    ''' suppresses the whole cycle. ThreadIsTransmitting is True only while a single frame is being
    ''' handed to TxRS232.
    ''' </summary>
    Public Sub TransmitTask()
        Dim data As CAN_Record

        If Not HaltTxServer Then
            For Each data In CAN_Records

                If data.Name = "EMPTY" Then
                    Continue For
                End If
                ' Each record gets newly allocated buffers, so no array from the previous record
                ' is reused.
                ReDim CANMessageID(3)
                CANMessageID(0) = data.CAN_ID_0
                CANMessageID(1) = data.CAN_ID_1
                CANMessageID(2) = data.CAN_ID_2
                CANMessageID(3) = data.CAN_ID_3
                ReDim CANMessageData(7)
                CANMessageData(0) = data.Data(0)
                CANMessageData(1) = data.Data(1)
                CANMessageData(2) = data.Data(2)
                CANMessageData(3) = data.Data(3)
                CANMessageData(4) = data.Data(4)
                CANMessageData(5) = data.Data(5)
                CANMessageData(6) = data.Data(6)
                CANMessageData(7) = data.Data(7)
                ThreadIsTransmitting = True
                TxRS232(CANMessageID, CANMessageData, False)
                ThreadIsTransmitting = False
            Next

        End If
    End Sub

    ''' <summary>
    ''' Returns the lowest free slot, meaning one whose first ID byte is still 255 and whose name is
    ''' "EMPTY". When every slot is taken, the loop finishes without a Return and the function
    ''' yields 0, the Integer default.
    ''' </summary>
    Public Function GetFreeCANRecord() As Integer
        Dim CanRec As CAN_Record
        For Each CanRec In CAN_Records
            If CanRec.CAN_ID_0 = 255 And CanRec.Name = "EMPTY" Then
                Return CanRec.Index
            End If
        Next
    End Function

    ''' <summary>
    ''' Finds a record by its stored name, which is Recname followed by "_" and the current
    ''' AddressOffset. For example, "PWM1" with offset 2 matches "PWM1_2". Returns that slot's
    ''' Index, or -1 when no name matches.
    ''' </summary>
    Public Function CheckIfCANRecordExists(ByVal Recname As String) As Integer

        Dim Rec As CAN_Record

        Recname = Recname & "_" & AddressOffset.ToString
        For Each Rec In CAN_Records

            If String.Equals(Rec.Name, Recname) = True Then
                Return Rec.Index
            End If
        Next

        Return -1

    End Function

    ''' <summary>
    ''' If a record with recName under the current AddressOffset exists, it is updated. Otherwise
    ''' the next free slot is filled and named using the offset argument, so a later lookup finds it
    ''' only when that argument equals AddressOffset. address needs four bytes and data eight.
    ''' Either way, TransmitTask sends the new bytes on its next cycle.
    ''' </summary>
    Public Sub CreateCANRecord(ByVal address() As Byte, ByVal data() As Byte, ByVal offset As Integer, ByVal recName As String, Optional ByVal Timeout As Integer = 200)
        Dim Index As Integer = CheckIfCANRecordExists(recName)
        Dim IndexN As Integer

        If Index <> -1 Then

            ' The existing record's name and slot stay the same; only the ID, the data and Offset
            ' are overwritten.
            CAN_Records(Index).Timeout = 200
            CAN_Records(Index).CAN_ID_0 = address(0)
            CAN_Records(Index).CAN_ID_1 = address(1)
            CAN_Records(Index).CAN_ID_2 = address(2)
            CAN_Records(Index).CAN_ID_3 = address(3)
            CAN_Records(Index).Data(0) = data(0)
            CAN_Records(Index).Data(1) = data(1)
            CAN_Records(Index).Data(2) = data(2)
            CAN_Records(Index).Data(3) = data(3)
            CAN_Records(Index).Data(4) = data(4)
            CAN_Records(Index).Data(5) = data(5)
            CAN_Records(Index).Data(6) = data(6)
            CAN_Records(Index).Data(7) = data(7)
            CAN_Records(Index).Offset = AddressOffset
            Exit Sub


        End If

        'NEW RECORD
        IndexN = GetFreeCANRecord()

        ' The name is built from the offset argument, whereas the Offset field stores
        ' AddressOffset.
        CAN_Records(IndexN).Name = recName & "_" & offset.ToString
        CAN_Records(IndexN).CAN_ID_0 = address(0)
        CAN_Records(IndexN).CAN_ID_1 = address(1)
        CAN_Records(IndexN).CAN_ID_2 = address(2)
        CAN_Records(IndexN).CAN_ID_3 = address(3)
        CAN_Records(IndexN).Data(0) = data(0)
        CAN_Records(IndexN).Data(1) = data(1)
        CAN_Records(IndexN).Data(2) = data(2)
        CAN_Records(IndexN).Data(3) = data(3)
        CAN_Records(IndexN).Data(4) = data(4)
        CAN_Records(IndexN).Data(5) = data(5)
        CAN_Records(IndexN).Data(6) = data(6)
        CAN_Records(IndexN).Data(7) = data(7)
        CAN_Records(IndexN).Offset = AddressOffset

    End Sub

    ''' <summary>
    ''' Empties the received-message collection; entries come back as frames arrive again.
    ''' </summary>
    Public Sub ClearMessages()
        IncomingCANMessages.Clear()
    End Sub


    ''' <summary>
    ''' One received frame as stored in IncomingCANMessages. ID holds the four ID bytes most
    ''' significant first, and iID holds the same value as a number. The constructor allocates four
    ''' ID bytes and eight data bytes, which every copy routine here relies on.
    ''' </summary>
    Public Class CAN_Message
        Public iID As UInt64
        Public ID() As Byte
        Public DL As Byte
        Public Data() As Byte
        Public Tag As String
        Public Standard11 As Boolean
        Public Timeout As Integer
        Public UpdateDisplay As Boolean
        Public ListviewIndex As Integer
        Public ControlMsg As Boolean ' To flag the message as a control msg so multiple copies get in the hasmap as the same thing


        Public Sub New()
            ReDim ID(3)
            ReDim Data(7)

        End Sub
    End Class

    ''' <summary>
    ''' A periodic outgoing frame in CAN_Records. CAN_ID_0 to CAN_ID_3 are the ID bytes in send
    ''' order, Data is the eight-byte payload, and the name "EMPTY" marks a free slot.
    ''' </summary>
    Public Structure CAN_Record
        Public Name As String
        Public Index As Integer
        Public Timeout As Integer
        Public CAN_ID_0 As Integer
        Public CAN_ID_1 As Integer
        Public CAN_ID_2 As Integer
        Public CAN_ID_3 As Integer
        Public Data() As Byte
        Public Offset As Integer
    End Structure


#Region "XCP Logger"

    ''' <summary>
    ''' Signature of ReadMessages, which InitializePCANComponents binds to m_ReadDelegate.
    ''' </summary>
    Private Delegate Sub ReadDelegateHandler()

    ''' <summary>
    ''' Tracks the latest frame for one ID and message type, for a list display. Update replaces the
    ''' frame, keeps the previous timestamp for period display, counts arrivals and marks the entry
    ''' as changed. Timestamps are in microseconds, as ProcessPCANMessage builds them.
    ''' </summary>
    Private Class MessageStatus
        Private m_Msg As TPCANMsgFD '      The CAN message
        Private m_TimeStamp As ULong '     The Time stamp of the CAN Message
        Private m_oldTimeStamp As ULong '  The old Time stamp of the CAN Message
        Private m_iIndex As Integer '      Saves the position of the message in the ListView
        Private m_Count As Integer '       Number of Messages with same ID
        Private m_bShowPeriod As Boolean ' Saves the kind of data to display
        Private m_bWasChanged As Boolean ' Saves if a status is changed

        Public Sub New(canMsg As TPCANMsgFD, canTimestamp As ULong, listIndex As Integer)

            m_Msg = canMsg
            m_TimeStamp = canTimestamp
            m_oldTimeStamp = canTimestamp
            m_iIndex = listIndex
            m_Count = 1
            m_bShowPeriod = True
            m_bWasChanged = False

        End Sub
        Public Sub Update(canMsg As TPCANMsgFD, canTimestamp As ULong)

            m_Msg = canMsg
            m_oldTimeStamp = m_TimeStamp
            m_TimeStamp = canTimestamp
            m_bWasChanged = True
            m_Count += 1

        End Sub
        ''' <summary>
        ''' The status and error flags take precedence. Otherwise the text is EXT or STD, followed
        ''' by /RTR, or by a bracketed list of the FD, BRS and ESI flags when the type value is
        ''' above the extended flag. For example, an extended FD frame with BRS gives "EXT [  FD BRS
        ''' ]".
        ''' </summary>
        Private Function GetMsgTypeString() As String
            ' Gets the data type of the current message
            '
            If ((m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_STATUS) = TPCANMessageType.PCAN_MESSAGE_STATUS) Then
                Return "STATUS"
            End If

            If ((m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_ERRFRAME) = TPCANMessageType.PCAN_MESSAGE_ERRFRAME) Then
                Return "ERROR"
            End If

            Dim strTemp As String
            If ((m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_EXTENDED) = TPCANMessageType.PCAN_MESSAGE_EXTENDED) Then
                strTemp = "EXT"
            Else
                strTemp = "STD"
            End If
            If ((m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_RTR) = TPCANMessageType.PCAN_MESSAGE_RTR) Then
                strTemp = strTemp + "/RTR"
            Else
                ' Values above the extended flag mean at least one flag beyond EXTENDED is set,
                ' which is what makes the bracketed list appear.
                If (m_Msg.MSGTYPE > TPCANMessageType.PCAN_MESSAGE_EXTENDED) Then
                    strTemp = strTemp + " [ "
                    If ((m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_FD) = TPCANMessageType.PCAN_MESSAGE_FD) Then
                        strTemp = strTemp + " FD"
                    End If
                    If ((m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_BRS) = TPCANMessageType.PCAN_MESSAGE_BRS) Then
                        strTemp = strTemp + " BRS"
                    End If
                    If ((m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_ESI) = TPCANMessageType.PCAN_MESSAGE_ESI) Then
                        strTemp = strTemp + " ESI"
                    End If
                    strTemp = strTemp + " ]"
                End If
            End If

            Return strTemp

        End Function
        Private Function GetIdString() As String
            ' Gets the Id of the current message
            '
            If ((m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_EXTENDED) = TPCANMessageType.PCAN_MESSAGE_EXTENDED) Then
                ' Extended IDs are padded to eight hex digits and standard IDs to three:
                ' 0x18FF15E0 gives "18FF15E0h" and 0x123 gives "123h".
                Return String.Format("{0:X8}h", m_Msg.ID)
            Else
                Return String.Format("{0:X3}h", m_Msg.ID)
            End If

        End Function

        Private Function GetDataString() As String
            ' Gets the data of the current message
            '
            Dim strTemp As String

            strTemp = ""

            If ((m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_RTR) = TPCANMessageType.PCAN_MESSAGE_RTR) Then
                strTemp = "Remote Request"
            Else
                ' The second argument is True when the FD flag is clear. A classic frame's DLC is
                ' therefore capped at 8, while an FD frame with DLC 13 prints 32 bytes.
                For i As Integer = 0 To GetLengthFromDLC(m_Msg.DLC, ((m_Msg.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_FD) = TPCANMessageType.PCAN_MESSAGE_STANDARD)) - 1

                    strTemp = strTemp + String.Format("{0:X2} ", m_Msg.DATA(i))

                Next
            End If

            Return strTemp

        End Function
        Private Function GetTimeString() As String
            ' Gets the timestamp of a message preparing it to be shown 
            ' in milliseconds
            '
            Dim fTime As Double

            ' Converts microseconds to milliseconds. For example, a timestamp of 1,250,000 with a
            ' previous one of 1,150,000 shows "100.0" as a period, or "1250.0" as overall time.
            fTime = m_TimeStamp / 1000.0

            If (m_bShowPeriod = True) Then
                fTime = fTime - (m_oldTimeStamp / 1000.0)
            End If

            Return fTime.ToString("F1")

        End Function
        Public ReadOnly Property CANMsg() As TPCANMsgFD
            ' Gets the current CAN message
            '
            Get
                Return m_Msg
            End Get
        End Property
        Public ReadOnly Property Timestamp() As ULong
            ' Gets the current timestamp
            '
            Get
                Return m_TimeStamp
            End Get
        End Property
        Public ReadOnly Property Position() As Integer
            ' Gets the position of the message in the ListView
            '
            Get
                Return m_iIndex
            End Get
        End Property
        Public ReadOnly Property TypeString() As String
            ' Gets the type of the message as String
            '
            Get
                Return GetMsgTypeString()
            End Get
        End Property
        Public ReadOnly Property IdString() As String
            ' Gets the type of the message as String
            '
            Get
                Return GetIdString()
            End Get
        End Property
        Public ReadOnly Property DataString() As String
            ' Gets the data of the message as String
            '
            Get
                Return GetDataString()
            End Get
        End Property
        Public ReadOnly Property Count() As Integer
            ' Gets the number of received messages of this ID
            '
            Get
                Return m_Count
            End Get
        End Property
        Public Property ShowingPeriod() As Boolean
            ' Determines if the status shows the timestamp as period [True] or as overall time [False]
            '
            Get
                Return m_bShowPeriod
            End Get
            Set(value As Boolean)
                ' The Xor makes the setter act only on a real change, so setting the current value
                ' does not mark the entry as updated.
                If (m_bShowPeriod Xor value) Then
                    m_bShowPeriod = value
                    m_bWasChanged = True
                End If
            End Set
        End Property
        Public Property MarkedAsUpdated() As Boolean
            ' Determines if the status was changed [True] or it update is old [False]
            '
            Get
                Return m_bWasChanged
            End Get
            Set(value As Boolean)
                m_bWasChanged = value
            End Set
        End Property
        Public ReadOnly Property TimeString() As String
            'Gets the Timestamp (in milli-seconds) of a message with 
            'decimal places
            '
            Get
                Return GetTimeString()
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Prepares the PCAN receive side: the display list, the ReadMessages delegate, the receive
    ''' event and the list of non-plug-and-play handles, then searches for hardware. API logging is
    ''' configured only when the PCANBasic library loaded, because SearchForPCAN sets PCANMissing
    ''' when the DLL is missing.
    ''' </summary>
    Public Sub InitializePCANComponents()

        m_LastMsgsList = New ArrayList()
        m_ReadDelegate = New ReadDelegateHandler(AddressOf ReadMessages)
        m_ReceiveEvent = New System.Threading.AutoResetEvent(False)

        ' List of possible manually added channels not implementing the Plug & Play mechanism.
        m_NonPnPHandles = New UInt16() {PCANBasic.PCAN_ISABUS1, PCANBasic.PCAN_ISABUS2, PCANBasic.PCAN_ISABUS3,
                  PCANBasic.PCAN_ISABUS4, PCANBasic.PCAN_ISABUS5, PCANBasic.PCAN_ISABUS6,
                  PCANBasic.PCAN_ISABUS7, PCANBasic.PCAN_ISABUS8, PCANBasic.PCAN_DNGBUS1}


        SearchForPCAN()

        If (PCANMissing = False) Then
            ConfigureLogFile()

        End If
    End Sub

    ''' <summary>
    ''' Asks PCANBasic how many channels are attached, then fetches their descriptions. m_PcanHandle
    ''' ends up as the last channel in that list, and stays unchanged when none are attached. A
    ''' failing status is shown in a message box. Only DllNotFoundException is caught, and it sets
    ''' PCANMissing.
    ''' </summary>
    Private Sub SearchForPCAN()

        Dim stsResult As TPCANStatus
        Dim iBuffer As UInteger

        Try


            For i As Integer = 0 To m_NonPnPHandles.Length - 1
            Next


            ' Includes all no-Plug&Play Handles
            '
            stsResult = PCANBasic.GetValue(PCANBasic.PCAN_NONEBUS, TPCANParameter.PCAN_ATTACHED_CHANNELS_COUNT, iBuffer, Marshal.SizeOf(iBuffer))

            If stsResult = TPCANStatus.PCAN_ERROR_OK Then

                ' With a count of zero, the upper bound is -1 and the array is empty.
                Dim NIchannels(CType(iBuffer, Integer) - 1) As TPCANChannelInformation

                stsResult = PCANBasic.GetValue(PCANBasic.PCAN_NONEBUS, TPCANParameter.PCAN_ATTACHED_CHANNELS, NIchannels)

                If stsResult = TPCANStatus.PCAN_ERROR_OK Then
                    For Each currentChannel As TPCANChannelInformation In NIchannels
                        Dim channelHasFD As Boolean
                        channelHasFD = CType(currentChannel.device_features, Boolean)

                        ' Each pass overwrites the handle, so only the last channel listed is
                        ' kept.
                        m_PcanHandle = CType(currentChannel.channel_handle, UInt16)
                    Next
                End If
            End If

            ' This covers a failure of either GetValue call, because stsResult holds the most
            ' recent status.
            If stsResult <> TPCANStatus.PCAN_ERROR_OK Then
                MessageBox.Show(GetFormatedError(stsResult))
            End If


        Catch e As DllNotFoundException
            'Not required for x2
            PCANMissing = True
        End Try


    End Sub

    ''' <summary>
    ''' Drains the receive queue, reading one frame per pass. It stops on an empty queue, on an
    ''' illegal-operation status, or when Connected is False. The empty test checks the QRCVEMPTY
    ''' bit, so a status that combines that bit with others also ends the loop.
    ''' </summary>
    Public Sub ReadMessages()

        Dim stsResult As TPCANStatus

        ' We read at least one time the queue looking for messages. If a message is found, we look again trying to find more. If the queue
        ' is empty or an error occurs, we get out from the dowhile statement.
        '
        Do

            ' m_IsFD selects between the classic and FD read routines for every frame.
            stsResult = If(m_IsFD, ReadMessageFD(), ReadMessage())

        Loop While ((stsResult <> TPCANStatus.PCAN_ERROR_ILLOPERATION) And (Connected = True) And (Not ((stsResult And TPCANStatus.PCAN_ERROR_QRCVEMPTY) = TPCANStatus.PCAN_ERROR_QRCVEMPTY)))

    End Sub

    ''' <summary>
    ''' Reads one classic frame and its timestamp; only an empty-queue status skips
    ''' ProcessPCANMessage.
    ''' </summary>
    Private Function ReadMessage() As TPCANStatus
        Dim stsResult As TPCANStatus
        Dim CANMsg As TPCANMsg
        Dim CANTimeStamp As TPCANTimestamp

        CANMsg = New TPCANMsg()
        CANTimeStamp = New TPCANTimestamp()

        stsResult = PCANBasic.Read(m_PcanHandle, CANMsg, CANTimeStamp)

        If (stsResult = TPCANStatus.PCAN_ERROR_QRCVEMPTY) Then
            Return stsResult
        End If

        ProcessPCANMessage(CANMsg, CANTimeStamp)

        Return stsResult

    End Function
    ''' <summary>
    ''' FD counterpart of ReadMessage: the frame goes to the display list only, not to
    ''' ProcessCANMessage.
    ''' </summary>
    Private Function ReadMessageFD() As TPCANStatus
        Dim stsResult As TPCANStatus
        Dim CANMsg As TPCANMsgFD
        Dim CANTimeStamp As ULong

        CANMsg = New TPCANMsgFD()

        stsResult = PCANBasic.ReadFD(m_PcanHandle, CANMsg, CANTimeStamp)

        If (stsResult = TPCANStatus.PCAN_ERROR_QRCVEMPTY) Then
            Return stsResult
        End If

        MessageToList(CANMsg, CANTimeStamp)

        Return stsResult

    End Function
    ''' <summary>
    ''' The log mask is applied to PCAN_NONEBUS, the API itself, so no channel has to be open.
    ''' </summary>
    Private Sub ConfigureLogFile()

        ' Activates the log file if necessary
        '
        Dim iBuffer As UInteger

        ' Enable logging of all functions
        '
        iBuffer = 65535
        PCANBasic.SetValue(PCANBasic.PCAN_NONEBUS, TPCANParameter.PCAN_LOG_CONFIGURE, iBuffer, CType(Marshal.SizeOf(iBuffer), UInteger))

    End Sub
    Private Sub FillComboBoxData()
    End Sub
    ''' <summary>
    ''' Looks up the text with language 0 into a 256-character buffer. If the lookup itself fails,
    ''' the error code is shown in hex instead.
    ''' </summary>
    Function GetFormatedError(ByVal [error] As TPCANStatus) As String

        Dim strTemp As New System.Text.StringBuilder(256)

        ' Gets the text using the GetErrorText API function
        ' If the function success, the translated error is returned. If it fails,
        ' a text describing the current error is returned.
        '
        If PCANBasic.GetErrorText([error], 0, strTemp) <> TPCANStatus.PCAN_ERROR_OK Then
            Return String.Format("An error occurred. Error-code's text ({0:X}) couldn't be retrieved", [error])
        Else
            Return strTemp.ToString()
        End If

    End Function

    ''' <summary>
    ''' Acts on m_PcanHandle, so it only takes effect on a channel after SearchForPCAN has chosen
    ''' one.
    ''' </summary>
    Public Sub ConfigureTraceFile()
        ' Configure the maximum size of a trace file to 5 megabytes, and
        ' overwrite the file if it already exists
        '
        Const TRACE_FILE_OVERWRITE As UInteger = &H80 ' Clear if file already exists


        Dim iBuffer As UInteger

        iBuffer = 5 ' Maximum file size of 5 mega-bytes

        PCANBasic.SetValue(m_PcanHandle, TPCANParameter.PCAN_TRACE_SIZE, iBuffer, CType(Marshal.SizeOf(iBuffer), UInteger))

        iBuffer = TRACE_FILE_OVERWRITE

        PCANBasic.SetValue(m_PcanHandle, TPCANParameter.PCAN_TRACE_CONFIGURE, iBuffer, CType(Marshal.SizeOf(iBuffer), UInteger))

    End Sub

    ''' <summary>
    ''' Converts a classic frame into an FD structure for the display list. When UsePCAN is set, it
    ''' also builds a CAN_Message for ProcessCANMessage, so PCAN frames follow the same path as
    ''' gateway frames.
    ''' </summary>
    Private Sub ProcessPCANMessage(theMsg As TPCANMsg, itsTimeStamp As TPCANTimestamp)
        ' Processes a received CAN message
        '
        Dim newMsg As TPCANMsgFD

        newMsg = New TPCANMsgFD()
        newMsg.DATA = New Byte(63) {}

        ' Initialize the new CAN FD message with the received parameters
        '
        newMsg.ID = theMsg.ID
        newMsg.DLC = theMsg.LEN
        ' Copies at most 8 bytes; a LEN of 0 gives the empty range 0 To -1.
        For i As Integer = 0 To If(theMsg.LEN > 8, 7, theMsg.LEN - 1) Step 1
            newMsg.DATA(i) = theMsg.DATA(i)
        Next
        newMsg.MSGTYPE = theMsg.MSGTYPE

        ' Combines the timestamp into microseconds: micros, plus 1000 for each millisecond, plus
        ' 2^32 milliseconds for each overflow. For example, millis 1500 and micros 250 with no
        ' overflow give 1,500,250.
        Dim iTimeStamp As ULong = Convert.ToUInt64(itsTimeStamp.micros + 1000 * itsTimeStamp.millis + &H100000000 * 1000 * itsTimeStamp.millis_overflow)


        ' add the received message to the list of received messages
        '
        MessageToList(newMsg, iTimeStamp)


        If UsePCAN = True Then
            Dim newCanMsg As New CAN_Message

            ' GetBytes yields the ID least significant byte first on a little-endian machine, so
            ' the bytes are reversed into ID(0) to ID(3). 0x18FF15E0 becomes 18 FF 15 E0, the same
            ' order ReceiveTask produces.
            Dim buff() As Byte = BitConverter.GetBytes(newMsg.ID)

            newCanMsg.iID = newMsg.ID
            newCanMsg.ID(0) = buff(3)
            newCanMsg.ID(1) = buff(2)
            newCanMsg.ID(2) = buff(1)
            newCanMsg.ID(3) = buff(0)

            newCanMsg.DL = newMsg.DLC
            ' Only a type exactly equal to the extended flag counts as 29-bit. Any other value,
            ' including extended with extra flags, is marked as 11-bit.
            If (newMsg.MSGTYPE = TPCANMessageType.PCAN_MESSAGE_EXTENDED) Then
                newCanMsg.Standard11 = False
            Else
                newCanMsg.Standard11 = True
            End If
            ' All eight bytes are copied whatever DL is, which stays in range because DATA has 64
            ' entries.
            newCanMsg.Data(0) = newMsg.DATA(0)
            newCanMsg.Data(1) = newMsg.DATA(1)
            newCanMsg.Data(2) = newMsg.DATA(2)
            newCanMsg.Data(3) = newMsg.DATA(3)
            newCanMsg.Data(4) = newMsg.DATA(4)
            newCanMsg.Data(5) = newMsg.DATA(5)
            newCanMsg.Data(6) = newMsg.DATA(6)
            newCanMsg.Data(7) = newMsg.DATA(7)

            ProcessCANMessage(newCanMsg)

        End If

    End Sub

    ''' <summary>
    ''' Entry point for every decoded frame, from both the gateway and PCAN. It keeps one
    ''' CAN_Message per numeric ID in IncomingCANMessages, creating it on first arrival and
    ''' overwriting it afterwards, and it refreshes the node and TPDO timers for recognised IDs.
    ''' </summary>
    Public Sub ProcessCANMessage(canmsg As CAN_Message)
        Dim Data As CAN_Message


        ' CANopen handling runs first, and the frame is then stored like any other.
        If HardwareType = BlockTypes.CANOpen Then

            Process_CANOpenRead(canmsg)

        End If


        'Check for NI message
        If canmsg.ID(0) = &HFF And canmsg.ID(1) = &HFF And canmsg.ID(2) = &HFF And canmsg.ID(3) = &HFF Then
            'found NI board
            UCGVersion = canmsg.Data(0) & "." & CStr(canmsg.Data(1))
            ' An all-0xFF ID carries the gateway version in its first two data bytes (2 and 7 give
            ' "2.7"), and that frame is never stored.
            Exit Sub
        End If

        ' Key is the 32-bit ID as a decimal string: 18 FF 15 E0 gives 0x18FF15E0, stored as
        ' "419370464". Tag places ID bytes 1 to 3 above the first data byte, so a first data byte
        ' of 05 gives 0xFF15E005, which becomes a string of its signed value.
        Dim MID() As Byte = {canmsg.ID(3), canmsg.ID(2), canmsg.ID(1), canmsg.ID(0)}
        Dim InfoByte() As Byte = {canmsg.Data(0), canmsg.ID(3), canmsg.ID(2), canmsg.ID(1)}
        Dim Key As String = ToInt32(MID, 0)
        Dim tag As String = ToInt32(InfoByte, 0)

        ' An existing entry is updated in place, so code holding a reference to it sees the new
        ' data, and its Timeout restarts at CAN_MESSAGE_TIMEOUT.
        If IncomingCANMessages.Contains(Key) = True Then
            Data = CType(IncomingCANMessages(Key), CAN_Message)
            Data.ID(0) = canmsg.ID(0)
            Data.ID(1) = canmsg.ID(1)
            Data.ID(2) = canmsg.ID(2)
            Data.ID(3) = canmsg.ID(3)
            Data.DL = canmsg.DL
            Data.Standard11 = canmsg.Standard11
            Data.Data(0) = canmsg.Data(0)
            Data.Data(1) = canmsg.Data(1)
            Data.Data(2) = canmsg.Data(2)
            Data.Data(3) = canmsg.Data(3)
            Data.Data(4) = canmsg.Data(4)
            Data.Data(5) = canmsg.Data(5)
            Data.Data(6) = canmsg.Data(6)
            Data.Data(7) = canmsg.Data(7)
            Data.Tag = tag
            Data.Timeout = CAN_MESSAGE_TIMEOUT
            Data.UpdateDisplay = True

            ' Matches the block's status frame to the controller: PDU format 0xEF, destination
            ' ControllerAddress, and source 224 plus AddressOffset.
            If Data.ID(1) = MSG_J939_STATUS(1) And Data.ID(2) = ControllerAddress And Data.ID(3) = MSG_J939_STATUS(3) + AddressOffset Then
                NodeTimeout = NODE_TIMEOUT 'Reset the fail timer if we hear a Status message
            End If


            ' Each TPDO check compares ID bytes 2 and 3 with its template, with the offset added.
            ' The first match refreshes that TPDO's timer and returns. These checks run only for
            ' IDs already in the collection, so the first arrival of a TPDO does not refresh its
            ' timer.
            If Data.ID(2) = MSGCO_TPDO1(2) And Data.ID(3) = MSGCO_TPDO1(3) + AddressOffset Then
                CANopen_TPDO(0).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If
            If Data.ID(2) = MSGCO_TPDO2(2) And Data.ID(3) = MSGCO_TPDO2(3) + AddressOffset Then
                CANopen_TPDO(1).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If
            If Data.ID(2) = MSGCO_TPDO3(2) And Data.ID(3) = MSGCO_TPDO3(3) + AddressOffset Then
                CANopen_TPDO(2).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If
            If Data.ID(2) = MSGCO_TPDO4(2) And Data.ID(3) = MSGCO_TPDO4(3) + AddressOffset Then
                CANopen_TPDO(3).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If
            If Data.ID(2) = MSGCO_TPDO5(2) And Data.ID(3) = MSGCO_TPDO5(3) + AddressOffset Then
                CANopen_TPDO(4).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If
            If Data.ID(2) = MSGCO_TPDO6(2) And Data.ID(3) = MSGCO_TPDO6(3) + AddressOffset Then
                CANopen_TPDO(5).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If
            If Data.ID(2) = MSGCO_TPDO7(2) And Data.ID(3) = MSGCO_TPDO7(3) + AddressOffset Then
                CANopen_TPDO(6).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If
            If Data.ID(2) = MSGCO_TPDO8(2) And Data.ID(3) = MSGCO_TPDO8(3) + AddressOffset Then
                CANopen_TPDO(7).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If
            If Data.ID(2) = MSGCO_TPDO9(2) And Data.ID(3) = MSGCO_TPDO9(3) + AddressOffset Then
                CANopen_TPDO(8).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If
            If Data.ID(2) = MSGCO_TPDO10(2) And Data.ID(3) = MSGCO_TPDO10(3) + AddressOffset Then
                CANopen_TPDO(9).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If
            If Data.ID(2) = MSGCO_TPDO11(2) And Data.ID(3) = MSGCO_TPDO11(3) + AddressOffset Then
                CANopen_TPDO(10).Timeout = TPDO_TIMEOUT
                Exit Sub
            End If



        Else
            Data = New CAN_Message

            Data.ID(0) = canmsg.ID(0)
            Data.ID(1) = canmsg.ID(1)
            Data.ID(2) = canmsg.ID(2)
            Data.ID(3) = canmsg.ID(3)
            Data.DL = canmsg.DL
            Data.Standard11 = canmsg.Standard11
            Data.Data(0) = canmsg.Data(0)
            Data.Data(1) = canmsg.Data(1)
            Data.Data(2) = canmsg.Data(2)
            Data.Data(3) = canmsg.Data(3)
            Data.Data(4) = canmsg.Data(4)
            Data.Data(5) = canmsg.Data(5)
            Data.Data(6) = canmsg.Data(6)
            Data.Data(7) = canmsg.Data(7)
            Data.Tag = tag
            Data.Timeout = CAN_MESSAGE_TIMEOUT

            ' Flags PDU format 0xEF frames addressed to 0xE0 or above from a source at or below
            ' 0xEF. For example, 18 EF E0 D1, sent from the controller to the base block, is
            ' flagged.
            If canmsg.ID(1) = &HEF And canmsg.ID(2) >= &HE0 And canmsg.ID(3) <= &HEF Then
                Data.ControlMsg = True
            Else
                Data.ControlMsg = False
            End If

            Data.UpdateDisplay = True

            ' New entries are stored under the same numeric-ID key that later updates look up.
            IncomingCANMessages.Add(Data, Key)
        End If

    End Sub

    ''' <summary>
    ''' Under the list's SyncRoot lock, updates the entry with the same ID and message type, or
    ''' otherwise inserts a new one. The lock covers both the search and the insert.
    ''' </summary>
    Private Sub MessageToList(theMsg As TPCANMsgFD, itsTimeStamp As ULong)

        SyncLock m_LastMsgsList.SyncRoot
            For Each msgStsCurrentMsg As MessageStatus In m_LastMsgsList
                If (msgStsCurrentMsg.CANMsg.ID = theMsg.ID) And (msgStsCurrentMsg.CANMsg.MSGTYPE = theMsg.MSGTYPE) Then

                    ' If a message with the same CAN ID was already received,
                    ' updates the data of the existing entry in the Hashtable
                    ' and redraws it
                    '
                    msgStsCurrentMsg.Update(theMsg, itsTimeStamp)

                    Exit Sub
                End If
            Next
            ' This is a new message type (ID), adds a new entry to the Hashtable.
            '
            InsertMsgEntry(theMsg, itsTimeStamp)
        End SyncLock

    End Sub
    Private Sub InsertMsgEntry(newMsg As TPCANMsgFD, timeStamp As ULong)
    End Sub
    Public Sub SetConnectionStatus(bConnected As Boolean)
    End Sub

    ''' <summary>
    ''' Handles below 0x100 keep the device in the high nibble and the channel in the low nibble;
    ''' larger handles use the high and low bytes. For example, 0x51 gives device value 5, channel 1
    ''' and "(51h)".
    ''' </summary>
    Private Function FormatChannelName(handle As UInt16, isFD As Boolean) As String
        ' Gets the formated text for a PCAN-Basic channel handle
        '
        Dim devDevice As TPCANDevice
        Dim byChannel As Byte

        ' Gets the owner device and channel for a 
        ' PCAN-Basic handle
        '
        If (handle < &H100) Then
            devDevice = CType((handle >> 4), TPCANDevice)
            byChannel = CByte(handle And &HF)
        Else
            devDevice = CType((handle >> 8), TPCANDevice)
            byChannel = CByte(handle And &HFF)
        End If

        ' Constructs the PCAN-Basic Channel name and return it
        '
        If (isFD) Then
            Return String.Format("{0}:FD {1} ({2:X2}h)", devDevice, byChannel, handle)
        Else
            Return String.Format("{0} {1} ({2:X2}h)", devDevice, byChannel, handle)
        End If

    End Function
    ''' <summary>
    ''' Shorthand for the classic-frame form of the channel name, without the ":FD" marker.
    ''' </summary>
    Private Function FormatChannelName(handle As UInt16) As String
        Return FormatChannelName(handle, False)
    End Function
    ''' <summary>
    ''' Builds a classic PCAN frame from a four-byte big-endian ID, so 18 A0 E0 D1 becomes
    ''' 0x18A0E0D1. CANopen hardware sends it as an 11-bit frame and anything else as 29-bit. LEN is
    ''' the array length, and at most 8 bytes are copied. Returns True when the write did not return
    ''' PCAN_ERROR_OK.
    ''' </summary>
    Private Function WriteFrame(address() As Byte, databytes() As Byte) As Boolean
        Dim CANMsg As TPCANMsg
        Dim MID As UInt32
        Dim result As TPCANStatus
        Dim DL As Byte

        ' Sends the message
        '
        ReDim CANMsg.DATA(7)

        MID = BitConverter.ToUInt32(New Byte() {address(3), address(2), address(1), address(0)}, 0)
        CANMsg.ID = MID
        DL = CByte(databytes.Length)
        CANMsg.LEN = DL

        If HardwareType = BlockTypes.CANOpen Then
            CANMsg.MSGTYPE = TPCANMessageType.PCAN_MESSAGE_STANDARD
        Else
            CANMsg.MSGTYPE = TPCANMessageType.PCAN_MESSAGE_EXTENDED
        End If

        ' Initializes the data of the message
        '
        For i As Integer = 0 To GetLengthFromDLC(CANMsg.LEN, True) - 1 Step 1
            CANMsg.DATA(i) = databytes(i)
        Next

        ' The message is sent using the PCAN-Basic API
        '
        result = PCANBasic.Write(m_PcanHandle, CANMsg)

        Return (result <> TPCANStatus.PCAN_ERROR_OK)

    End Function

    ''' <summary>
    ''' DLC values 0 to 8 are returned unchanged as lengths. Above 8, classic frames are capped at
    ''' 8, and FD codes 9 to 15 map to 12, 16, 20, 24, 32, 48 and 64. Codes above 15 are returned
    ''' unchanged.
    ''' </summary>
    Public Function GetLengthFromDLC(dlc As Integer, isSTD As Boolean) As Integer


        ' Returning the correct2 value for CAN frame data length based on DLC
        '
        '                  0 - CAN 2.0
        '  [0,1,2,3,4,5,6,7,8] - CAN FD
        '[0,12,16,20,24,32,48,64] - CAN FD
        '
        If (dlc <= 8) Then
            Return dlc
        End If

        If (isSTD) Then
            Return 8
        End If

        Select Case dlc
            Case 9
                Return 12
            Case 10
                Return 16
            Case 11
                Return 20
            Case 12
                Return 24
            Case 13
                Return 32
            Case 14
                Return 48
            Case 15
                Return 64
            Case Else
                Return dlc
        End Select

    End Function

    ''' <summary>
    ''' Maps the same nine rates that SendBaudRate supports to PCANBasic constants; an unsupported
    ''' rate leaves m_Baudrate unchanged.
    ''' </summary>
    Public Sub SetPCANBaud(CANBitRate As Integer)

        Select Case CANBitRate
            Case 20000
                m_Baudrate = TPCANBaudrate.PCAN_BAUD_20K
            Case 50000
                m_Baudrate = TPCANBaudrate.PCAN_BAUD_50K
            Case 83333
                m_Baudrate = TPCANBaudrate.PCAN_BAUD_83K
            Case 100000
                m_Baudrate = TPCANBaudrate.PCAN_BAUD_100K
            Case 125000
                m_Baudrate = TPCANBaudrate.PCAN_BAUD_125K
            Case 250000
                m_Baudrate = TPCANBaudrate.PCAN_BAUD_250K
            Case 500000
                m_Baudrate = TPCANBaudrate.PCAN_BAUD_500K
            Case 800000
                m_Baudrate = TPCANBaudrate.PCAN_BAUD_800K
            Case 1000000
                m_Baudrate = TPCANBaudrate.PCAN_BAUD_1M
        End Select

    End Sub


#End Region

End Module
