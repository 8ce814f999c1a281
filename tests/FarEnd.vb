''' <summary>
''' The gateway board's end of the cable in tests: socat joins a pseudo-terminal, linked at PortName
''' where GetPortNames finds it, to its own standard input and output.
''' </summary>
Friend Class FarEnd
    Implements IDisposable
    Public Const PortName As String = "/dev/ttyUSB9"
    Private ReadOnly Socat As Process

    Sub New()
        Socat = Process.Start(New ProcessStartInfo("socat", "- pty,raw,echo=0,link=" & PortName) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Do Until IO.File.Exists(PortName)
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Sends the bytes in one write, then leaves the program time to take them in.</summary>
    Sub Send(ByVal Hex As String)
        Dim Bytes() As Byte = ToBytes(Hex).ToArray()
        Socat.StandardInput.BaseStream.Write(Bytes, 0, Bytes.Length)
        Socat.StandardInput.BaseStream.Flush()
        Threading.Thread.Sleep(300)
    End Sub

    ''' <summary>The next Count bytes the program sent, as hex.</summary>
    Function Receive(ByVal Count As Integer) As String
        Dim Bytes(Count - 1) As Byte
        Dim Reading As Task = Task.Run(Sub()
                                           Dim Got, Last As Integer
                                           Do
                                               Last = Socat.StandardOutput.BaseStream.Read(Bytes, Got, Count - Got)
                                               Got += Last
                                           Loop While Last > 0 AndAlso Got < Count
                                       End Sub)
        Assert.True(Reading.Wait(5000), "the far end received too few bytes")
        Return ToHex(Bytes)
    End Function

    Shared Function ToBytes(ByVal Hex As String) As List(Of Byte)
        Return Hex.Split(" "c).Select(Function(Digits) Convert.ToByte(Digits, 16)).ToList()
    End Function

    Shared Function ToHex(ByVal Bytes As IEnumerable(Of Byte)) As String
        Return String.Join(" ", Bytes.Select(Function(Value) Value.ToString("X2")))
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        ' At the end of its input socat stops and removes the link.
        Socat.StandardInput.Close()
        Socat.WaitForExit()
    End Sub
End Class
