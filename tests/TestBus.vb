Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The far side of the PCAN stand-in's loopback link, opened by the test itself: it takes the
''' program's connection, collects the frames it sends (ID#DATA lines) and sends frames to it.
''' </summary>
Friend Class TestBus
    Implements IDisposable

    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, 0)
    Private client As TcpClient
    Private writer As StreamWriter
    Private ReadOnly incoming As New Concurrent.ConcurrentQueue(Of String)
    Public ReadOnly Received As New List(Of String)

    Public Sub New()
        listener.Start()
        Environment.SetEnvironmentVariable("ELVETEC_CANBUS_PORT", CType(listener.LocalEndpoint, IPEndPoint).Port.ToString())
    End Sub

    ''' <summary>Points the stand-in at a port where nothing listens.</summary>
    Public Shared Sub PointAtNothing()
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Environment.SetEnvironmentVariable("ELVETEC_CANBUS_PORT", CType(l.LocalEndpoint, IPEndPoint).Port.ToString())
        l.Stop()
    End Sub

    Private Sub Accept()
        If client IsNot Nothing Then Exit Sub
        client = listener.AcceptTcpClient()
        Dim reader As New StreamReader(client.GetStream())
        Dim readLines As New Threading.Thread(
            Sub()
                Try
                    Dim line As String = reader.ReadLine()
                    While line IsNot Nothing
                        incoming.Enqueue(line)
                        line = reader.ReadLine()
                    End While
                Catch ex As IOException
                Catch ex As ObjectDisposedException
                End Try
            End Sub) With {.IsBackground = True}
        readLines.Start()
        writer = New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbLf}
    End Sub

    Public Sub Send(frame As String)
        Accept()
        writer.WriteLine(frame)
    End Sub

    ''' <summary>Pumps the program until it has sent a frame that starts with prefix, and returns it.</summary>
    Public Function WaitFor(prefix As String, Optional ms As Integer = 2000) As String
        Accept()
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            Dim line As String = Nothing
            While incoming.TryDequeue(line)
                Received.Add(line)
            End While
            Dim hit As String = Received.FirstOrDefault(Function(l) l.StartsWith(prefix))
            If hit IsNot Nothing Then
                Received.Remove(hit)
                Return hit
            End If
            Pump(10)
        Loop While sw.ElapsedMilliseconds < ms
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If client IsNot Nothing Then client.Close()
        listener.Stop()
    End Sub
End Class
