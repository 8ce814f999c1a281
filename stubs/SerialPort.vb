' Stand-in for System.IO.Ports.SerialPort where the OS is not Windows. Mono's own never raises
' DataReceived on Linux, throws NotImplementedException when ReceivedBytesThreshold is set, and
' fails to open a pseudo-terminal in its DTR ioctl. This one holds only what SerialCom and frmMain
' call. Open opens the device, sets the line raw with stty, and starts a background reader that
' buffers what arrives and raises DataReceived once ReceivedBytesThreshold bytes wait. As in the
' real one, PortName can't be changed while the port is open. Settings that a pseudo-terminal has
' no use for are plain properties.
Namespace Global.System.IO.Ports

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs
    End Class

    Public Class SerialPort
        Private Name As String
        Public Property PortName As String
            Get
                Return Name
            End Get
            Set(ByVal Value As String)
                If IsOpen Then Throw New InvalidOperationException("'PortName' cannot be set while the port is open.")
                Name = Value
            End Set
        End Property
        Public Property BaudRate As Integer = 9600
        Public Property Parity As Parity
        Public Property StopBits As StopBits = StopBits.One
        Public Property Handshake As Handshake
        Public Property RtsEnable As Boolean
        Public Property DtrEnable As Boolean
        Public Property ReceivedBytesThreshold As Integer = 1
        Public ReadOnly Property IsOpen As Boolean

        Public Event DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

        Private Reader As FileStream
        Private Writer As FileStream
        Private ReadOnly Received As New List(Of Byte)

        Public Shared Function GetPortNames() As String()
            Return {"ttyS*", "ttyUSB*", "ttyACM*"}.SelectMany(Function(Pattern) Directory.GetFiles("/dev", Pattern)).ToArray()
        End Function

        Public Sub Open()
            Writer = New FileStream(PortName, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Reader = New FileStream(PortName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            ' Raw 8N1 with no echo; a read returns after 0.1 s with what has come, so the reader
            ' notices Close.
            Dim Stty As Process = Process.Start(New ProcessStartInfo("stty", String.Format("-F {0} {1} raw -echo cs8 -parenb -cstopb min 0 time 1", PortName, BaudRate)) With {.UseShellExecute = False, .RedirectStandardError = True})
            Dim SttyError As String = Stty.StandardError.ReadToEnd()
            Stty.WaitForExit()
            If Stty.ExitCode <> 0 Then Close() : Throw New IOException(SttyError.Trim())
            ' A serial line takes in nothing while it is closed, so what waited in the device is dropped.
            Dim Stale(255) As Byte
            Do While Reader.Read(Stale, 0, Stale.Length) > 0
            Loop

            _IsOpen = True
            Dim ReaderThread As New Threading.Thread(AddressOf ReadLoop) With {.IsBackground = True}
            ReaderThread.Start(Reader)
        End Sub

        Private Sub ReadLoop(ByVal Stream As Object)
            Dim Chunk(255) As Byte
            Dim Waiting As Integer
            Try
                While IsOpen
                    Dim Count As Integer = DirectCast(Stream, FileStream).Read(Chunk, 0, Chunk.Length)
                    If Count > 0 Then
                        SyncLock Received
                            Received.AddRange(Chunk.Take(Count))
                            Waiting = Received.Count
                        End SyncLock
                        If Waiting >= ReceivedBytesThreshold Then RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs)
                    End If
                End While
            Catch Closed As ObjectDisposedException
                ' Close disposed the stream of this session.
            Catch Hangup As IOException
                ' The far end of the line went away.
            End Try
        End Sub

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock Received
                    Return Received.Count
                End SyncLock
            End Get
        End Property

        Public Function Read(ByVal Buffer() As Byte, ByVal Offset As Integer, ByVal Count As Integer) As Integer
            SyncLock Received
                Count = Math.Min(Count, Received.Count)
                Received.CopyTo(0, Buffer, Offset, Count)
                Received.RemoveRange(0, Count)
            End SyncLock
            Return Count
        End Function

        Public Sub Write(ByVal Buffer() As Byte, ByVal Offset As Integer, ByVal Count As Integer)
            Writer.Write(Buffer, Offset, Count)
            Writer.Flush()
        End Sub

        Public Sub DiscardInBuffer()
            SyncLock Received
                Received.Clear()
            End SyncLock
        End Sub

        Public Sub Close()
            _IsOpen = False
            Reader.Dispose()
            Writer.Dispose()
        End Sub
    End Class

End Namespace
