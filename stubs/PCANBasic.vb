' Stand-in for PEAK's PCAN-Basic .NET library and one PCAN-USB adapter (this machine has neither).
' Only the members the program calls. The one attached channel, PCAN_USBBUS1, carries its frames
' over a loopback TCP link to the block stand-in (stubs/canbus.py): 127.0.0.1 at the port in the
' environment variable ELVETEC_CANBUS_PORT (default 29536), one frame per line as ID#DATA in hex,
' 8 ID digits for a 29-bit frame and 3 for an 11-bit one.
Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Namespace Peak.Can.Basic

    Public Enum TPCANStatus As UInteger
        PCAN_ERROR_OK = 0
        PCAN_ERROR_XMTFULL = &H1
        PCAN_ERROR_QRCVEMPTY = &H20
        PCAN_ERROR_NODRIVER = &H400
        PCAN_ERROR_ILLHW = &H1400
        PCAN_ERROR_ILLPARAMTYPE = &H8000
        PCAN_ERROR_INITIALIZE = &H4000000
        PCAN_ERROR_ILLOPERATION = &H8000000
    End Enum

    Public Enum TPCANBaudrate As UShort
        PCAN_BAUD_1M = &H14
        PCAN_BAUD_800K = &H16
        PCAN_BAUD_500K = &H1C
        PCAN_BAUD_250K = &H11C
        PCAN_BAUD_125K = &H31C
        PCAN_BAUD_100K = &H432F
        PCAN_BAUD_83K = &H852B
        PCAN_BAUD_50K = &H472F
        PCAN_BAUD_20K = &H532F
    End Enum

    Public Enum TPCANType As Byte
        PCAN_TYPE_NONE = 0
    End Enum

    Public Enum TPCANDevice As Byte
        PCAN_NONE = 0
        PCAN_USB = 5
    End Enum

    <Flags()>
    Public Enum TPCANMessageType As Byte
        PCAN_MESSAGE_STANDARD = &H0
        PCAN_MESSAGE_RTR = &H1
        PCAN_MESSAGE_EXTENDED = &H2
        PCAN_MESSAGE_FD = &H4
        PCAN_MESSAGE_BRS = &H8
        PCAN_MESSAGE_ESI = &H10
        PCAN_MESSAGE_ERRFRAME = &H40
        PCAN_MESSAGE_STATUS = &H80
    End Enum

    Public Enum TPCANParameter As Byte
        PCAN_LOG_CONFIGURE = 1
        PCAN_TRACE_SIZE = 2
        PCAN_TRACE_CONFIGURE = 3
        PCAN_ATTACHED_CHANNELS_COUNT = 4
        PCAN_ATTACHED_CHANNELS = 5
    End Enum

    Public Enum TPCANChannelCondition As UInteger
        PCAN_CHANNEL_UNAVAILABLE = 0
        PCAN_CHANNEL_AVAILABLE = 1
        PCAN_CHANNEL_OCCUPIED = 2
    End Enum

    Public Structure TPCANChannelInformation
        Public channel_handle As UShort
        Public device_type As TPCANDevice
        Public device_features As UInteger
        Public channel_condition As TPCANChannelCondition
    End Structure

    Public Structure TPCANMsg
        Public ID As UInteger
        Public MSGTYPE As TPCANMessageType
        Public LEN As Byte
        Public DATA As Byte()
    End Structure

    Public Structure TPCANMsgFD
        Public ID As UInteger
        Public MSGTYPE As TPCANMessageType
        Public DLC As Byte
        Public DATA As Byte()
    End Structure

    Public Structure TPCANTimestamp
        Public millis As UInteger
        Public millis_overflow As UShort
        Public micros As UShort
    End Structure

    Public NotInheritable Class PCANBasic
        Public Const PCAN_NONEBUS As UShort = &H0
        Public Const PCAN_ISABUS1 As UShort = &H21
        Public Const PCAN_ISABUS2 As UShort = &H22
        Public Const PCAN_ISABUS3 As UShort = &H23
        Public Const PCAN_ISABUS4 As UShort = &H24
        Public Const PCAN_ISABUS5 As UShort = &H25
        Public Const PCAN_ISABUS6 As UShort = &H26
        Public Const PCAN_ISABUS7 As UShort = &H27
        Public Const PCAN_ISABUS8 As UShort = &H28
        Public Const PCAN_DNGBUS1 As UShort = &H31
        Public Const PCAN_USBBUS1 As UShort = &H51

        Private Shared link As TcpClient
        Private Shared writer As StreamWriter
        Private Shared received As New ConcurrentQueue(Of TPCANMsg)
        Private Shared started As New Stopwatch()

        Private Shared Function Port() As Integer
            Dim text As String = Environment.GetEnvironmentVariable("ELVETEC_CANBUS_PORT")
            If String.IsNullOrEmpty(text) Then Return 29536
            Return CInt(text)
        End Function

        ''' <summary>
        ''' This stub ignores the baud rate and only opens the loopback link, while PCAN-Basic
        ''' configures the adapter's bit rate from this argument.
        ''' </summary>
        Public Shared Function Initialize(Channel As UShort, Btr0Btr1 As TPCANBaudrate) As TPCANStatus
            If Channel <> PCAN_USBBUS1 Then Return TPCANStatus.PCAN_ERROR_ILLHW
            If link IsNot Nothing Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
            Try
                Dim client As New TcpClient()
                client.Connect("127.0.0.1", Port())
                client.NoDelay = True
                link = client
            Catch ex As SocketException
                Return TPCANStatus.PCAN_ERROR_ILLHW
            End Try
            writer = New StreamWriter(link.GetStream(), New UTF8Encoding(False)) With {.AutoFlush = True, .NewLine = vbLf}
            received = New ConcurrentQueue(Of TPCANMsg)
            started.Restart()
            Dim reader As New Threading.Thread(AddressOf ReadLink) With {.IsBackground = True}
            reader.Start(New StreamReader(link.GetStream(), Encoding.ASCII))
            Return TPCANStatus.PCAN_ERROR_OK
        End Function

        ''' <summary>
        ''' The channel argument is ignored here and the single link is closed, while PCAN-Basic
        ''' uninitializes only the named channel, or every channel when given PCAN_NONEBUS.
        ''' </summary>
        Public Shared Function Uninitialize(Channel As UShort) As TPCANStatus
            If link Is Nothing Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
            link.Close()
            link = Nothing
            Return TPCANStatus.PCAN_ERROR_OK
        End Function

        Private Shared Sub ReadLink(state As Object)
            Dim reader As StreamReader = CType(state, StreamReader)
            Try
                Do
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Dim parts() As String = line.Trim().Split("#"c)
                    If parts.Length <> 2 OrElse parts(0).Length = 0 Then Continue Do
                    Dim msg As New TPCANMsg With {.DATA = New Byte(7) {}}
                    msg.ID = Convert.ToUInt32(parts(0), 16)
                    msg.MSGTYPE = If(parts(0).Length > 3, TPCANMessageType.PCAN_MESSAGE_EXTENDED, TPCANMessageType.PCAN_MESSAGE_STANDARD)
                    msg.LEN = CByte(Math.Min(8, parts(1).Length \ 2))
                    For i As Integer = 0 To msg.LEN - 1
                        msg.DATA(i) = Convert.ToByte(parts(1).Substring(i * 2, 2), 16)
                    Next
                    received.Enqueue(msg)
                Loop
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException OrElse TypeOf ex Is FormatException
            End Try
        End Sub

        Public Shared Function Write(Channel As UShort, ByRef MessageBuffer As TPCANMsg) As TPCANStatus
            If link Is Nothing Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
            Dim line As New StringBuilder()
            If (MessageBuffer.MSGTYPE And TPCANMessageType.PCAN_MESSAGE_EXTENDED) <> 0 Then
                line.Append(MessageBuffer.ID.ToString("X8"))
            Else
                line.Append(MessageBuffer.ID.ToString("X3"))
            End If
            line.Append("#"c)
            For i As Integer = 0 To Math.Min(8, CInt(MessageBuffer.LEN)) - 1
                line.Append(MessageBuffer.DATA(i).ToString("X2"))
            Next
            Try
                writer.WriteLine(line.ToString())
            Catch ex As IOException
                Return TPCANStatus.PCAN_ERROR_XMTFULL
            End Try
            Return TPCANStatus.PCAN_ERROR_OK
        End Function

        Public Shared Function Read(Channel As UShort, ByRef MessageBuffer As TPCANMsg, ByRef TimestampBuffer As TPCANTimestamp) As TPCANStatus
            If link Is Nothing Then Return TPCANStatus.PCAN_ERROR_INITIALIZE
            Dim msg As TPCANMsg
            If Not received.TryDequeue(msg) Then Return TPCANStatus.PCAN_ERROR_QRCVEMPTY
            MessageBuffer = msg
            Dim micros As Long = started.ElapsedTicks * 1000000L \ Stopwatch.Frequency
            TimestampBuffer.millis = CUInt((micros \ 1000) And &HFFFFFFFFL)
            TimestampBuffer.micros = CUShort(micros Mod 1000)
            Return TPCANStatus.PCAN_ERROR_OK
        End Function

        ''' <summary>
        ''' ReadFD always fails in this stub, while PCAN-Basic returns CAN FD frames from a channel
        ''' opened for FD.
        ''' </summary>
        Public Shared Function ReadFD(Channel As UShort, ByRef MessageBuffer As TPCANMsgFD, ByRef TimestampBuffer As ULong) As TPCANStatus
            Return TPCANStatus.PCAN_ERROR_ILLOPERATION
        End Function

        ''' <summary>
        ''' This stub accepts only the attached-channel count and always reports one, while
        ''' PCAN-Basic reports the adapters actually attached and supports many more parameters.
        ''' </summary>
        Public Shared Function GetValue(Channel As UShort, Parameter As TPCANParameter, ByRef NumericBuffer As UInteger, BufferLength As UInteger) As TPCANStatus
            If Parameter <> TPCANParameter.PCAN_ATTACHED_CHANNELS_COUNT Then Return TPCANStatus.PCAN_ERROR_ILLPARAMTYPE
            NumericBuffer = 1
            Return TPCANStatus.PCAN_ERROR_OK
        End Function

        Public Shared Function GetValue(Channel As UShort, Parameter As TPCANParameter, ChannelsBuffer As TPCANChannelInformation()) As TPCANStatus
            If Parameter <> TPCANParameter.PCAN_ATTACHED_CHANNELS Then Return TPCANStatus.PCAN_ERROR_ILLPARAMTYPE
            If ChannelsBuffer.Length < 1 Then Return TPCANStatus.PCAN_ERROR_ILLPARAMTYPE
            ChannelsBuffer(0).channel_handle = PCAN_USBBUS1
            ChannelsBuffer(0).device_type = TPCANDevice.PCAN_USB
            ChannelsBuffer(0).channel_condition = If(link Is Nothing, TPCANChannelCondition.PCAN_CHANNEL_AVAILABLE, TPCANChannelCondition.PCAN_CHANNEL_OCCUPIED)
            Return TPCANStatus.PCAN_ERROR_OK
        End Function

        ''' <summary>
        ''' This stub ignores every parameter and value and always reports success, while PCAN-Basic
        ''' applies the setting or returns an error status.
        ''' </summary>
        Public Shared Function SetValue(Channel As UShort, Parameter As TPCANParameter, ByRef NumericBuffer As UInteger, BufferLength As UInteger) As TPCANStatus
            Return TPCANStatus.PCAN_ERROR_OK
        End Function

        Public Shared Function GetErrorText(anError As TPCANStatus, Language As UShort, StringBuffer As StringBuilder) As TPCANStatus
            StringBuffer.Clear()
            Select Case anError
                Case TPCANStatus.PCAN_ERROR_OK : StringBuffer.Append("No error")
                Case TPCANStatus.PCAN_ERROR_XMTFULL : StringBuffer.Append("The link to the CAN bus could not take the frame")
                Case TPCANStatus.PCAN_ERROR_QRCVEMPTY : StringBuffer.Append("The receive queue is empty")
                Case TPCANStatus.PCAN_ERROR_ILLHW : StringBuffer.Append("The PCAN channel has no CAN bus: nothing listens on 127.0.0.1:" & Port())
                Case TPCANStatus.PCAN_ERROR_ILLPARAMTYPE : StringBuffer.Append("Invalid parameter")
                Case TPCANStatus.PCAN_ERROR_INITIALIZE : StringBuffer.Append("The channel is not initialized, or already is")
                Case TPCANStatus.PCAN_ERROR_ILLOPERATION : StringBuffer.Append("Invalid operation")
                Case Else : Return TPCANStatus.PCAN_ERROR_ILLPARAMTYPE
            End Select
            Return TPCANStatus.PCAN_ERROR_OK
        End Function
    End Class

End Namespace
