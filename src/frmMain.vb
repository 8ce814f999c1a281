Public Class frmMain
    Public Delegate Sub PinHandler(ByVal PinChanged As Boolean)
    Public Delegate Sub RxHandler(ByVal RxBytes As List(Of Byte), ByVal CrcOk As Boolean)
    Dim clsDecode As New MsgDecode
    Private WithEvents PortCom As SerialCom


    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PortCom = New SerialCom
        ' How long the lamps stay lit, in milliseconds.
        Timer1.Interval = 1000

        'find com ports
        Dim ports() = IO.Ports.SerialPort.GetPortNames()
        ' With no ports the form closes before the combo boxes are filled.
        If ports Is Nothing OrElse ports.Length = 0 Then
            MsgBox("No com ports detected")
            Close()
            Exit Sub
        End If

        'populate com port combo box
        cboComPort.Items.AddRange(ports)
        'set combo box to 1st item
        cboComPort.Text = ports(0)
        'set baud rate
        cboBaudRate.Text = "38400"   'bits per second
        mnuCommands.Enabled = True

        'Set TabStops
        Dim Tabs() As Integer = {75, 100, 125}
        ' Tab stops are in pixels.
        DecodeBox.SelectionTabs = Tabs

    End Sub

    ''' <summary>
    ''' A baud rate text that is not a number, or a setting the open port refuses, is shown and the port is left as it was.
    ''' </summary>
    Private Sub btnOpenPort_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenPort.Click

        txtRx.Text = String.Empty

        'try to open the port
        Try
            PortCom.PortOpen(cboComPort.Text, CInt(cboBaudRate.Text))
        Catch BadSetting As Exception
            MsgBox("Error opening: " & BadSetting.Message)
        End Try

    End Sub

    Private Sub btnClosePort_Click(sender As System.Object, e As System.EventArgs) Handles btnClosePort.Click

        PortCom.PortClose()

        cboComPort.Enabled = True
        cboBaudRate.Enabled = True
        mnuCommands.Enabled = True

    End Sub


    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnClear.Click

        txtRx.Text = String.Empty
        DecodeBox.Text = String.Empty

    End Sub

    Private Sub mnuAPSDEDATARequest_Click(sender As System.Object, e As System.EventArgs) Handles mnuAPSDEDATARequest.Click
        PortCom.DataRequest()
    End Sub

    Private Sub btnTx_Click(sender As System.Object, e As System.EventArgs) Handles btnTx.Click
        PortCom.SendData()
    End Sub

    Private Sub PortCom_evMsgReceived(ByVal RxBytes As List(Of Byte), ByVal CrcOk As Boolean) Handles PortCom.evMsgReceived

        ' Invoke runs UpdateForm on the thread that owns the form and waits for it to finish, so
        ' the controls are only touched from that thread.
        Me.Invoke(New RxHandler(AddressOf UpdateForm), RxBytes, CrcOk)

    End Sub

    Sub UpdateForm(ByVal RxByteList As List(Of Byte), ByVal CrcOk As Boolean)

        Dim Decoded As New List(Of String)
        Dim RxByteString As String = String.Empty

        For Each RxByte As Byte In RxByteList

            ' Each byte becomes two uppercase hex digits and a space, e.g. 10 gives "0A ".
            RxByteString += String.Format("{0:X2} ", RxByte)

        Next

        txtRx.Text += RxByteString & vbCrLf

        picDataReceived.BackColor = Color.Green

        clsDecode.DecodeBytes(RxByteList, Decoded)

        For Each BufferString In Decoded

            DecodeBox.Text += BufferString & vbCrLf

        Next

        If (CrcOk = True) Then
            PicCRC.BackColor = Color.Green
        Else
            PicCRC.BackColor = Color.Red
        End If


        'Don't want to Flash within 1 second returning to gray
        'only takes 1 full sample per second
        Timer1.Enabled = True

    End Sub


    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        'Return LED to Gray State
        picDataReceived.BackColor = Color.Gray
        PicCRC.BackColor = Color.Gray
        ' Disabling makes the timer one-shot; the next received frame enables it again, so the
        ' lamps stay lit for about one interval.
        Timer1.Enabled = False

    End Sub


End Class
