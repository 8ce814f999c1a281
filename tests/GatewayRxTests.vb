''' <summary>
''' One test a job of GatewayRx, each through the program's own classes as it joins them, with a
''' pseudo-terminal as the gateway board's end of the cable. A MsgBox blocks the run unless MessagesOf closes it.
''' </summary>
Public Class GatewayRxTests
    ' An APSDE-DATA.Confirm with Status Success, and a frame with no payload; both with a right check byte.
    Const Confirm As String = "02 9D 00 0C 02 6F 79 00 00 00 00 00 00 08 08 00 85"
    ''' <summary>
    ''' Both constants follow one layout: sync, group, code, a Length byte that counts the bytes
    ''' between it and the check byte, then the check byte. Confirm has 12 such bytes: the address
    ''' mode, eight address bytes, two endpoints and the status, for 17 in all. Empty has Length 00
    ''' and 5 bytes.
    ''' </summary>
    Const Empty As String = "02 A3 03 00 A0"

    <Fact>
    Sub Start_ListsThePortsAndChoosesTheFirstAt38400()
        Using Gateway As New FarEnd, Main As New frmMain
            Main.Show()
            Assert.Contains(FarEnd.PortName, Main.cboComPort.Items.Cast(Of String))
            Assert.Equal(Main.cboComPort.Items(0), Main.cboComPort.Text)
            Assert.Equal("38400", Main.cboBaudRate.Text)
        End Using
    End Sub

    <Fact>
    Sub MainWindow_ShowsEachFrameFromTheOpenPortUntilClosed()
        Using Gateway As New FarEnd, Main As New frmMain
            Main.Show()
            Main.cboComPort.Text = FarEnd.PortName
            Main.btnOpenPort.PerformClick()
            Assert.Equal({"Error opening: 'PortName' cannot be set while the port is open."}, MessagesOf(AddressOf Main.btnOpenPort.PerformClick))
            Gateway.Send(Confirm)
            PumpUntil(Function() Main.txtRx.Text <> String.Empty)
            ' Each frame is shown in txtRx as hex, followed by a space and a line break.
            Assert.Equal(Confirm & " " & vbCrLf, Main.txtRx.Text)
            Assert.Equal("APSDE-DATA.Confirm", Main.DecodeBox.Lines(0))
            Assert.Equal(Color.Green, Main.picDataReceived.BackColor)
            Assert.Equal(Color.Green, Main.PicCRC.BackColor)
            ' Both indicators turn green on a frame and are back to gray by the time PicCRC has
            ' gone gray.
            PumpUntil(Function() Main.PicCRC.BackColor = Color.Gray)
            Assert.Equal(Color.Gray, Main.picDataReceived.BackColor)

            Main.btnClear.PerformClick()
            Assert.Equal(String.Empty, Main.txtRx.Text & Main.DecodeBox.Text)

            Main.btnClosePort.PerformClick()
            Gateway.Send(Confirm)
            ' A condition that is never true just pumps messages for the full 500 ms, so a frame
            ' that did arrive would have had time to show.
            PumpUntil(Function() False, 500)
            Assert.Equal(String.Empty, Main.txtRx.Text)

            Main.cboBaudRate.Text = "fast"
            ' The failed conversion leaves the port closed, so the frame sent next must not
            ' appear.
            Assert.Equal({"Error opening: Conversion from string ""fast"" to type 'Integer' is not valid."}, MessagesOf(AddressOf Main.btnOpenPort.PerformClick))
            Gateway.Send(Confirm)
            PumpUntil(Function() False, 500)
            Assert.Equal(String.Empty, Main.txtRx.Text)
        End Using
    End Sub

    <Fact>
    Sub Receive_RebuildsASplitFrameAndSeparatesFramesReadTogether()
        Dim Frames As New List(Of String)
        Dim Com As New SerialCom
        ' A frame that fails its check byte would gain a " bad CRC" suffix and fail the comparison
        ' at the end.
        AddHandler Com.evMsgReceived, Sub(ByVal Bytes As List(Of Byte), ByVal CrcOk As Boolean) Frames.Add(FarEnd.ToHex(Bytes) & If(CrcOk, "", " bad CRC"))
        Using Gateway As New FarEnd
            Com.PortOpen(FarEnd.PortName, 38400)
            Gateway.Send("02 9D")
            Gateway.Send("00 0C 02 6F 79")
            Gateway.Send("00 00 00 00 00 00 08 08 00 85")
            Gateway.Send(Confirm & " " & Empty)
            ' 16 bytes held and 256 more in one read: more than the array has room for.
            Gateway.Send(Confirm.Substring(0, 47))
            Gateway.Send("85" & String.Concat(Enumerable.Repeat(" " & Confirm, 15)))
            Com.PortClose()
        End Using
        ' Expected frames, in order: the one sent in three pieces, the pair sent together, then
        ' the 16 from the last two sends.
        Assert.Equal({Confirm, Confirm, Empty}.Concat(Enumerable.Repeat(Confirm, 16)), Frames)
    End Sub

    <Fact>
    Sub Decode_GivesEachParameterOfAConfirmWithItsSizeBytesAndName()
        Dim Lines As New List(Of String)
        ' DecodeBytes adds its lines to the list. Tabs are replaced before comparing, so the
        ' expected strings show each column break as a bar.
        Call New MsgDecode().DecodeBytes(FarEnd.ToBytes(Confirm), Lines)
        Assert.Equal({"APSDE-DATA.Confirm", "Sync|[1 byte]|02", "OpGroup|[1 byte]|9D", "OpCode|[1 byte]|00",
                      "Length|[1 byte]|0C |", "DstAddrMode|[1 byte]|02 |", "DstAddress|[8 bytes]|6F 79 00 00 00 00 00 00 |",
                      "DstEndpoint|[1 byte]|08 |", "SrcEndpoint|[1 byte]|08 |", "Status|[1 byte]|00 | (Success)", "CRC|[1 byte]|85 "},
                     Lines.Select(Function(Line) Line.Replace(vbTab, "|")))
    End Sub

    <Fact>
    Sub Request_BuildsTheFrameFromTheFieldsAsTheyStandWhenContinued()
        Dim Shown As New List(Of String)
        ' This must be registered before DataRequest, because the handler only runs when the
        ' dialog is shown.
        OnNextDialog(Sub(Dialog)
                         Shown.Add(Dialog.txtAPSDEDATARequest.Text)
                         Shown.Add(FarEnd.ToHex(Dialog.FrameBytes.SelectMany(Function(Field) Field)))
                         Dialog.txtDstEndpoint.Text = "0x09"
                         Dialog.btnContinue.PerformClick()
                         Shown.Add(Dialog.txtAPSDEDATARequest.Text)
                         Shown.Add(FarEnd.ToHex(Dialog.FrameBytes.SelectMany(Function(Field) Field)))
                     End Sub)
        Call New SerialCom().DataRequest()
        ' The text box shows each multi-byte field as one number, and FrameBytes keeps that order.
        ' Changing the destination endpoint from 08 to 09 raises the check byte from CC to CD.
        Assert.Equal({"0x02 0x9C 0x00 0x15 0x02 0x000000000000796F 0x08 0x0104 0x0006 0x08 0x03 0x024811 0x00 0x0A 0xCC ",
                      "02 9C 00 15 02 00 00 00 00 00 00 79 6F 08 01 04 00 06 08 03 02 48 11 00 0A CC",
                      "0x02 0x9C 0x00 0x15 0x02 0x000000000000796F 0x09 0x0104 0x0006 0x08 0x03 0x024811 0x00 0x0A 0xCD ",
                      "02 9C 00 15 02 00 00 00 00 00 00 79 6F 09 01 04 00 06 08 03 02 48 11 00 0A CD"}, Shown)
        Assert.Equal(Shown(2), Global.GatewayRx.My.Forms.frmMain.txtTx.Text)
    End Sub

    <Fact>
    Sub Send_WritesTheLastContinuedFrameEachFieldLastByteFirst()
        Dim Com As New SerialCom
        Using Gateway As New FarEnd
            Com.PortOpen(FarEnd.PortName, 38400)
            OnNextDialog(Sub(Dialog)
                             Dialog.txtDstEndpoint.Text = "0x09"
                             Dialog.btnContinue.PerformClick()
                         End Sub)
            Com.DataRequest()
            OnNextDialog(Sub(Dialog) Dialog.btnCancel.PerformClick())
            Com.DataRequest()
            Com.SendData()
            Com.SendData()
            ' Multi-byte fields go out low byte first. For example, 000000000000796F is sent as 6F
            ' 79 00 00 00 00 00 00, and 024811 as 11 48 02. Cancelling the second dialog leaves
            ' the continued frame in place, and both SendData calls write it.
            Const Request As String = "02 9C 00 15 02 6F 79 00 00 00 00 00 00 09 04 01 06 00 08 03 11 48 02 00 0A CD"
            ' The frame is 26 bytes: 4 header bytes, Length 0x15 (21) and the check byte. Two
            ' sends make 52.
            Assert.Equal(Request & " " & Request, Gateway.Receive(52))
            Com.PortClose()
        End Using
    End Sub

    ''' <summary>Runs Answer on the next APSDE-DATA.Request dialog that DataRequest shows, once it is on screen.</summary>
    Private Shared Sub OnNextDialog(ByVal Answer As Action(Of frmAPSDE_DATA_Request))
        ' The handler is attached to the My.Forms default instance, so it runs only when that
        ' instance is the one shown.
        Dim Dialog As frmAPSDE_DATA_Request = Global.GatewayRx.My.Forms.frmAPSDE_DATA_Request
        AddHandler Dialog.Shown, Sub() Answer(Dialog)
    End Sub

    ''' <summary>Runs Act, closing each message box it shows, and gives back their texts.</summary>
    Private Shared Function MessagesOf(ByVal Act As Action) As List(Of String)
        Dim Messages As New List(Of String)
        ' MsgBox runs its own modal loop, and this WinForms timer still ticks inside that loop, on
        ' the UI thread, every 100 ms until the box is closed.
        Using Watch As New Timer With {.Interval = 100, .Enabled = True}
            AddHandler Watch.Tick, Sub()
                                       For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(Open) Open.Modal).ToList()
                                           ' Every open modal form is treated as a message box,
                                           ' and its text is read from the non-public field
                                           ' msgbox_text.
                                           Messages.Add(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
                                           Box.Close()
                                       Next
                                   End Sub
            Act()
        End Using
        Return Messages
    End Function

    ''' <summary>Lets the window handle its messages until Done or the time is up.</summary>
    Private Shared Sub PumpUntil(ByVal Done As Func(Of Boolean), Optional ByVal Milliseconds As Integer = 5000)
        Dim Deadline As Date = Now.AddMilliseconds(Milliseconds)
        ' Done is checked before each pump. Reaching the deadline returns without failing, so the
        ' caller's next assertion decides the outcome.
        Do Until Done() OrElse Now > Deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub
End Class
