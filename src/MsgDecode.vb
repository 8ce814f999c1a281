Imports System.Xml
Imports System.Xml.Linq
Imports System.Linq

Public Class MsgDecode

    ''' <summary>
    ''' Decodes one frame into lines of RxText: the command text, Sync, OpGroup, OpCode, each Parm
    ''' from the XML description, then the CRC. The file is loaded on every call, and the load and
    ''' the OpGroup/OpCode lookup sit before the Try. So a missing file or a frame under 3 bytes
    ''' raises to the caller instead of showing the message below.
    ''' </summary>
    Public Sub DecodeBytes(ByVal RxByteList As List(Of Byte), ByRef RxText As List(Of String))
        '
        ' Load Xml file 'ZigBeePro.xml' into an object called doc
        Dim doc As XDocument = XDocument.Load("C:\Program Files\Freescale\Test Tool 12\Xml\ZigBeePro.xml")
        '
        ' For storing contents of xml elements
        Dim ElementDictionary As New Dictionary(Of String, String)      ' Dictionary to store name (key) / value (value) of child elements of Parm
        Dim ParmDictionary As New Dictionary(Of String, String)         ' Dictionary to store name (key) / value (value) of child elements in the Parm.FieldValues (if present)
        '
        Dim ParmName As String
        Dim ParmSize As Integer
        Dim CmpBy As String
        Dim MsgStart As Integer
        Dim ParmText As String
        Const HeaderLength As Integer = 4

        ' Turn the OpGroup & OpCode bytes into a string (IDString) for comparison with the CmdHeader - eg IDString ="A3 03"
        Dim IDString As String = String.Format("{0:X2} {1:X2}", RxByteList(1), RxByteList(2))
        '
        Try
            ' Filter out the CmdHeader that is equal to the IDString
            Dim HeaderQuery = From CmdHeader In doc.Descendants("Cmd") Where (CmdHeader.Elements("CmdHeader").Value) = IDString
            '
            ' ... and the elements below it
            Dim Query = HeaderQuery.Elements()
            '
            ' Add to the Rx Text List
            RxText.Add(Query(0).Value)                                  ' For now include the CmdText from 1st Cmd in the Query
            RxText.Add("Sync" & vbTab & "[1 byte]" & vbTab & String.Format("{0:X2}", RxByteList(0)))
            RxText.Add("OpGroup" & vbTab & "[1 byte]" & vbTab & String.Format("{0:X2}", RxByteList(1)))
            RxText.Add("OpCode" & vbTab & "[1 byte]" & vbTab & String.Format("{0:X2}", RxByteList(2)))
            '
            ' Then display the Parms, ParmName, its size, its value, its text (if values are mapped into text)
            Query = From elm In HeaderQuery.Descendants("Parm")
            '
            MsgStart = HeaderLength - 1                                 ' The Rx byte list includes the Sync byte (not included in the up frame list)
            ' Parms are read from index 3 onward in XML order, each taking ParmSize bytes. If
            ' several Cmd entries match, their Parms follow one another.
            ParmText = String.Empty
            '
            For Each Parm In Query
                '
                ' For this element get the ParmName (value) and approp ParmSize (value)
                ParmName = Parm.Elements("ParmName").Value
                ' ParmSize sets both the bytes printed and the advance of MsgStart. Text that is
                ' not a whole number throws.
                ParmSize = Convert.ToInt32(Parm.Elements("ParmSize").Value)
                '
                ' For each element within "Parm", store its name & value in a dictionary
                For Each Field In Parm.Elements                                                     ' Get all the elements within Parm
                    ' Leaf children of one Parm are keyed by name, so two leaves with the same
                    ' name throw on Add.
                    If Not Field.HasElements Then
                        ' Can't add to dictionary if the key value appears more than once so do this for the non-parm sub-elements
                        ElementDictionary.Add(Field.Name.ToString(), Field.Value)                   ' Add the names and values of the children element to the dictionary (valid ones only)
                    Else
                        '
                        ' 2nd level of elements, starting with the ones containing the Parm.Fieldvalues element
                        '
                        ' Turn the current byte into a string (CmpBy) for comparison with the ParmValue - eg CmpBy ="0x03"
                        CmpBy = String.Format("0x{0:X2}", RxByteList(MsgStart))
                        '
                        For Each SubParm In Field.Elements                                          ' Get all the elements within Parm
                            ' Only the Parm's first byte is compared, as uppercase text like
                            ' "0x03", so a ParmValue must be written that way to match. An entry
                            ' without ParmValue throws. When several entries match, the last one's
                            ' text is kept.
                            If SubParm.HasElements Then
                                ' Can't add to dictionary if the key value appears more than once so do this for the non-parm sub-elements
                                For Each Fields In SubParm.Elements

                                    ' Child names must be unique within one value entry. The
                                    ' dictionary is cleared after each entry.
                                    ParmDictionary.Add(Fields.Name.ToString(), Fields.Value)
                                Next
                                ' Add the names and values of the children element to the dictionary (valid ones only)
                                If ParmDictionary("ParmValue") = CmpBy Then ParmText = " (" & ParmDictionary("ParmText") & ")"
                                ParmDictionary.Clear()
                            End If
                        Next
                    End If

                Next
                '
                ' Print out parts of the Up msg (in hex) from the string
                Dim SizeText As String = "[" + ParmSize.ToString + " byte]"
                ' ParmSize 2 gives "[2 bytes]", while 1 keeps "[1 byte]".
                If ParmSize > 1 Then SizeText = "[" + ParmSize.ToString + " bytes]"
                Dim TextString As String = ParmName & vbTab & SizeText & vbTab

                For PrintByte As Integer = MsgStart To MsgStart + ParmSize - 1                      ' Setup byte string to print 
                    TextString += String.Format("{0:X2} ", RxByteList(PrintByte))
                Next
                TextString += vbTab + ParmText
                RxText.Add(TextString)
                '
                ' Reset for next parm
                ParmText = String.Empty
                ' For example, Parms of 1 and 2 bytes occupy index 3 and indexes 4 to 5, leaving
                ' MsgStart at 6 for the CRC.
                MsgStart += ParmSize
                ElementDictionary.Clear()
            Next
            '
            ' Print out the Crc of the up msg
            RxText.Add("CRC" & vbTab & "[1 byte]" & vbTab & String.Format("{0:X2} ", RxByteList(MsgStart)))
            '
        Catch UnhandledException As Exception
            ' Any exception inside the Try ends here with this same message. That includes no
            ' matching Cmd, a frame shorter than its Parms describe, or a bad ParmSize. Lines
            ' already added stay in RxText.
            MsgBox("OpGroup & OpCode: " + IDString + " not found in ZigBeePro.xml")
        End Try
        '
    End Sub
End Class
