Public Class frmAPSDE_DATA_Request
    Property Bytes As List(Of Byte())
    Property TestNumber As String
    Public FrameBytes As New List(Of Byte())

    Public Sub frmAPSDE_DATA_Request_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim tmpGpS As New List(Of String)

        Dim tmpBytes As New List(Of Byte)

        'Sync
        tmpBytes.Add(&H2)
        FrameBytes.Add(tmpBytes.ToArray)
        tmpBytes.Clear()

        'OpGroup
        tmpBytes.Add(&H9C)
        FrameBytes.Add(tmpBytes.ToArray)
        tmpBytes.Clear()

        'OpCode
        tmpBytes.Add(&H0)
        FrameBytes.Add(tmpBytes.ToArray)
        tmpBytes.Clear()

        'All the HEx potions togther
        If Not HexStringsToBytes() Then Exit Sub

        'Placing everything into the request TextBox for Setup
        BytesToHexString(FrameBytes, tmpGpS)
        For Each item In tmpGpS
            txtAPSDEDATARequest.Text += item & " "
        Next


    End Sub
    Private Sub BytesToHexString(ByVal HBytes As List(Of Byte()), ByVal HStrings As List(Of String))

        Dim temps As String = String.Empty

        For Each hex As Byte() In HBytes
            For Each byte1 As Byte In hex
                temps += String.Format("{0:X2}", byte1)
            Next
            ' Each field becomes one "0x" token, so a multi-byte field shows as one token.
            HStrings.Add("0x" + temps)
            temps = String.Empty
        Next

    End Sub
    Private Function HexStringsToBytes() As Boolean

        'Converts hexstring to Byte[]
        'The Hexstring is contained within a textbox on screen.
        '       The TEXTBOX MUST START with 0x....
        'Hexbytes contains the strings to be converted


        Dim hexBytes As New List(Of Byte())
        Dim bytes As New List(Of Byte)
        Dim FrameControl() As Byte = {&H0}
        Dim TextBoxNames As New Dictionary(Of Integer, String)

        For Each ctl As Control In Me.Controls

            If (ctl.GetType() Is GetType(TextBox)) Then
                If ctl.Name = "txtAPSDEDATARequest" Then
                    Continue For
                End If
                TextBoxNames.Add(ctl.TabIndex, ctl.Name)
            End If
        Next

        ' Fields are read in TabIndex order, not Controls order, so the ten input boxes need
        ' TabIndex 0 to 9 with no gaps or repeats.
        For xTB As Integer = 0 To TextBoxNames.Count - 1
            Dim hexString As String = Controls.Item(TextBoxNames.Item(xTB)).Text
            ' This drops the first two characters unchecked, so every field must start with "0x".
            hexString = hexString.Substring(2)
            If hexString.Length Mod 2 <> 0 Then
                MsgBox("Hex string length must be an even number")
                Return False
            End If

            Dim x As Integer
            For x = 0 To hexString.Length - 1 Step 2
                bytes.Add(Convert.ToByte(hexString.Substring(x, 2), 16))
            Next
            hexBytes.Add(bytes.ToArray)
            bytes.Clear()
            ' After the loop x equals the hex digit count, so x / 2 is that field's byte count.
            ' The defaults add up to 21 (0x15); a total above 255 overflows the Byte.
            FrameControl(0) += (x / 2)
        Next

        FrameBytes.Add(FrameControl)
        FrameBytes.AddRange(hexBytes)
        ' The XOR covers every byte already in FrameBytes, header included, so it must run after
        ' the length byte is added.
        Dim lrc As Byte = &H2
        For Each hex As Byte() In FrameBytes
            For Each b8 In hex
                lrc = lrc Xor b8

            Next
        Next
        FrameControl = {lrc}
        FrameBytes.Add(FrameControl)
        Return True
    End Function

    Private Sub btnContinue_Click(sender As Object, e As EventArgs) Handles btnContinue.Click
        ' The frame is built afresh from the fields as they stand. A field that cannot be converted
        ' leaves the request box empty and the dialog open.
        FrameBytes.Clear()
        txtAPSDEDATARequest.Text = String.Empty
        frmAPSDE_DATA_Request_Load(sender, e)
        If txtAPSDEDATARequest.Text <> String.Empty Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
