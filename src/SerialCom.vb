Imports System.IO.Ports

Public Class SerialCom

    ' ######################## Variables ################################
    '
    Private GatewayPort As SerialPort = New SerialPort
    Private ComOpen As Boolean

    Private ReadHeader As Boolean
    Const RxByteArraySize As Integer = 259                          ' Should be large enuf to hold the max. no. of bytes of the longest message: 4 header bytes, 255 payload bytes and the CRC
    Private RxByteArray(RxByteArraySize) As Byte
    Private RxByteArrayLength As Integer
    Private ListBytes As List(Of Byte())
    Private ReadIdx As Integer
    Private WriteIdx As Integer
    Private rxArrayPayloadIdx As Integer

    Private RxByteList As New List(Of Byte)                         ' List to copy the message frame to
    Const HeaderLength As Integer = 4                               ' Minimum length of 1 messgae which is the Header (Sync, OpGroup, Opcode & Length)
    Private NoBytesToRead As Integer
    '
    ' ######################## Events #################################
    '
    Public Event evMsgReceived(ByVal ByteList As List(Of Byte), ByVal CrcOk As Boolean)
    '
    '
    '
    Public Sub PortOpen(ByVal PortName As String, ByVal Baudrate As Integer)

        With GatewayPort
            .PortName = PortName
            .BaudRate = Baudrate
            .Parity = Parity.None
            .StopBits = StopBits.One
            .Handshake = Handshake.RequestToSendXOnXOff

            .RtsEnable = True   ' Enable the RTS line. Seems like the HB has its part 0 set as an output by default 
            .DtrEnable = True
            '
            ' This should be set so that pin 20 of the HB can be programmed as an output 
            ' and Pin 21 as input in the Configuration part. So that is 0xC0 (1100 0000) and when the NBDH to RESERVE (0x00)
            ' Then HB_Pin20 is flashing out a square wave and HB_Pin21 is IRQ_RX
            '
        End With

        RemoveHandler GatewayPort.DataReceived, AddressOf DataReceivedEventHandler     ' Added once however often the port is opened
        AddHandler GatewayPort.DataReceived, AddressOf DataReceivedEventHandler

        Try
            GatewayPort.Open()
            ComOpen = GatewayPort.IsOpen

        Catch OpenException As Exception
            ComOpen = False
            MsgBox("Error opening: " & OpenException.Message)
        End Try

        ' The receive state is reset only after a successful open, so every session starts by
        ' waiting for a header.
        If ComOpen Then
            ReadHeader = True
            NoBytesToRead = HeaderLength
            RxByteArrayLength = 0
            Array.Clear(RxByteArray, 0, RxByteArraySize)
            RxByteList.Clear()

            ' The event fires once at least a header's worth of bytes is buffered. The handler
            ' then reads everything available.
            GatewayPort.ReceivedBytesThreshold = HeaderLength
        End If
    End Sub


    Sub PortClose()
        '
        ' Clear incoming buffer
        '
        If ComOpen Then
            GatewayPort.DiscardInBuffer()
            GatewayPort.Close()
        End If

        ' Clearing ComOpen also makes any late DataReceived event skip reading.
        ComOpen = False
    End Sub


    Private Sub DataReceivedEventHandler(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

        Dim ErrString As String = String.Empty
        Dim NoBytes As Integer
        Dim NoBytesRead As Integer
        '
        ' If the ComPort is open, try reading 
        If ComOpen Then
            '
            ' It works no matter what is ComPort.ReceivedBytesThreshold value (studied using HyperTerminal)
            '
            Try
                NoBytes = Math.Min(GatewayPort.BytesToRead, RxByteArray.Length - RxByteArrayLength) ' Because the GatewayPort.ReceivedBytesThreshold is a minimum value; no more than the array has room for
                ' New bytes are appended after any partial frame left from the previous event, so
                ' a frame split over several events is rebuilt here.
                NoBytesRead = GatewayPort.Read(RxByteArray, RxByteArrayLength, NoBytes)
                RxByteArrayLength += NoBytesRead
                ReadIdx = HeaderLength                                                          ' 1st byte a MHR is at Byte_Idx = 4 (byte_Idx = 0, 1, 2, 3 are Sync, OpGroup, OpCode & Length)

                ' Several frames arriving in one read are handled in turn. Whatever falls short of
                ' NoBytesToRead stays in the array for the next event.
                While (RxByteArrayLength >= NoBytesToRead)
                    '
                    ' First, read the header so we know how many bytes will follow
                    If ReadHeader Then
                        ' Full frame length is the 4 header bytes, plus the payload length held in
                        ' byte 3, plus one trailing CRC byte. For example, a length byte of 0x05
                        ' gives 4 + 5 + 1 = 10 bytes. The loop then tests against this larger
                        ' count without reading again.
                        NoBytesToRead = HeaderLength + RxByteArray(3) + 1
                        ReadHeader = False

                    Else                                                                        ' Then read the message frame into a list
                        ' The frame must be copied out before the shift below overwrites the start
                        ' of the array.
                        RxByteList.AddRange(RxByteArray.Take(NoBytesToRead))
                        '
                        ' Shift contents of the RxBytearray to start of the array
                        Buffer.BlockCopy(RxByteArray, NoBytesToRead, RxByteArray, 0, RxByteArrayLength - NoBytesToRead)
                        '
                        ' Raise an event to get the frame processed
                        DisplayBytes(RxByteArray, 20)
                        ' Handlers get the same list object, and it is cleared as soon as they
                        ' return, so they must copy anything they keep. The event is raised on the
                        ' SerialPort's background thread, not the UI thread.
                        RaiseEvent evMsgReceived(RxByteList, CrcCheck(RxByteList))
                        RxByteList.Clear()
                        '
                        ReadHeader = True
                        ' The length drops only after the shift, which needed the old length to
                        ' move the trailing bytes.
                        RxByteArrayLength -= NoBytesToRead
                        NoBytesToRead = HeaderLength
                    End If
                End While
                ' What did not fit in the array is read now that the frames above made room.
                If GatewayPort.BytesToRead > 0 Then DataReceivedEventHandler(sender, e)
            Catch UnhandledException As Exception
                MsgBox("read " & UnhandledException.Message)
            End Try
        End If
    End Sub


    Private Sub DisplayBytes(ByVal ByteArray() As Byte, ByVal Size As Integer)

        Dim ByteString As String = String.Empty

        ' The first Size bytes are printed, so ByteArray must hold at least that many.
        For Idx As Integer = 0 To Size - 1
            ByteString += String.Format("{0:X2} ", ByteArray(Idx))
        Next
        Console.WriteLine("RxByteArray: " + ByteString)

    End Sub

    Private Function CrcCheck(ByVal ByteList As List(Of Byte)) As Boolean

        Dim Crc As Byte = &H2   ' Start CRC with Sync field of &H2
        '
        ' To CRC Check the EMSerial Down Frame : Sync, TnsID, DestAddress, PktPayloadSize, PktId, Payload
        ' The last field (CRC) should be equal to a NOT() of bytes summed in Sync, TnsID, DestAddress, PktPayloadSize, PktId, Payload  -> CRC = NOT(SUM(other fields))
        ' Do a XOR check instead
        '
        For Each ByteElement In ByteList
            ' The frame passes when the seed 0x02 XORed with every frame byte, CRC byte included,
            ' gives zero. For example, 02 A3 03 00 A0 gives 02^02^A3^03^00^A0 = 0.
            Crc = Crc Xor ByteElement
            '
        Next
        '
        If Not Crc = 0 Then
            CrcCheck = False
            MsgBox("CRC check failed")
        Else
            CrcCheck = True
        End If

    End Function


    Public Sub DataRequest()

        Dim frmAPSDE_DATA_Request_Result As DialogResult = frmAPSDE_DATA_Request.ShowDialog()
        ' ListBytes changes only when the dialog returns OK. A cancel leaves the previous frame to
        ' be sent.
        If frmAPSDE_DATA_Request_Result = DialogResult.OK Then
            ListBytes = frmAPSDE_DATA_Request.FrameBytes
            frmMain.txtTx.Text = frmAPSDE_DATA_Request.txtAPSDEDATARequest.Text
        End If

        frmAPSDE_DATA_Request.Dispose()

    End Sub

    Public Sub SendData()

        Dim ByteListReversed As New List(Of Byte())
        '
        If ComOpen Then
            ' Each array is sent last byte first. The third loop restores the order so ListBytes
            ' can be sent again unchanged.
            For Each BytesToWrite In ListBytes      ' Reverse the bytes in the array
                Array.Reverse(BytesToWrite)
            Next
            '
            For Each BytesToWrite In ListBytes      ' Write the reversed array
                GatewayPort.Write(BytesToWrite, 0, BytesToWrite.Length)
            Next
            '
            For Each BytesToWrite In ListBytes      ' Restore the original array order
                Array.Reverse(BytesToWrite)
            Next
        End If

    End Sub


    Private Function SetPicColor(ByVal Pin As Boolean) As System.Drawing.Color

        If Pin Then
            Return Color.Green
        Else
            Return Color.Red
        End If
    End Function

End Class
