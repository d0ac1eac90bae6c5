Imports System.IO.Ports
Imports System.Threading
Namespace [Shared]
Partial Module DrillingHelpers
#Region "Commands"

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '* WaitForAcknowledge
    '* Clears the port, reads the reply and returns True if it holds the expected code
    Function WaitForAcknowledge() As Boolean

        ' acknowledged ends up as the result: it stays False when the port is closed, and otherwise
        ' it is set from codeFound once the reply has been scanned.
        Dim acknowledged As Boolean
        Dim codeFound As Boolean
        Dim reply As String

        If My.Forms.MainForm.SerialGpsPort.IsOpen Then
            acknowledged = False
            codeFound = False
            ' The pause and the four ReadExisting calls drain whatever is already buffered, so
            ' only bytes that arrive during the following two-second wait are judged as the reply.
            System.Threading.Thread.Sleep(200)

            Dim discard1 As String = My.Forms.MainForm.SerialGpsPort.ReadExisting()
            Dim discard2 As String = My.Forms.MainForm.SerialGpsPort.ReadExisting()
            Dim discard3 As String = My.Forms.MainForm.SerialGpsPort.ReadExisting()
            Dim discard4 As String = My.Forms.MainForm.SerialGpsPort.ReadExisting()
            Threading.Thread.Sleep(2000)

            reply = My.Forms.MainForm.SerialGpsPort.ReadExisting()

            ' A reply shorter than three characters cannot hold a code, so the scan is skipped and
            ' False is returned.
            If Len(reply) >= 3 Then
                acknowledged = True
                Dim i As Integer
                ' The reply is checked in three-character slices starting at positions 1, 4, 7 and
                ' so on. A code only matches when it starts on one of those positions, so one
                ' shifted by a stray byte is missed.
                For i = 1 To Len(reply) Step 3
                    If Mid(reply, i, 3) = Resources.StringDecoder2.Decode(1261223864) Then
                        codeFound = True
                        Exit For
                    End If
                Next
            End If

            ' This overwrites the True set above, so the result depends only on whether a matching
            ' slice was found.
            If codeFound Then
                acknowledged = True
                Debug.WriteLine(Resources.StringDecoder.GetString(1261223837))
            Else
                acknowledged = False
                Debug.WriteLine(Resources.StringDecoder.GetString(1261223836))
            End If
        End If

        Return acknowledged
    End Function

    Sub SendCommand()
        If My.Forms.MainForm.SerialGpsPort.IsOpen Then
            Dim command As String = StringDecoder.Decode(490695054)
            command = Resources.StringDecoder2.Decode(1261223866)
            ' The second IsOpen test repeats the outer one just before writing the string.
            If My.Forms.MainForm.SerialGpsPort.IsOpen Then
                My.Forms.MainForm.SerialGpsPort.Write(command)
            End If
        End If
    End Sub

    Sub HandleCommand(command As String)
        ' Nothing is sent unless InitializeGpsPort returns True for Com6. On failure, the debug
        ' line records the command text.
        If InitializeGpsPort(My.Forms.MainForm.SerialGpsPort) Then
            System.Threading.Thread.Sleep(200)
            ' The two comparisons are independent, so a command matching neither sends no channel
            ' frame. The baud-rate frame below is still sent either way.
            If command = Resources.CharTable.Decrypt(1261223148) Then
                SendChannelFrame(Resources.StringDecoder3.GetString(1261223135))
                Debug.WriteLine(Resources.StringDecoder2.Decode(1261221957))
            End If
            If command = Resources.StringDecoder3.GetString(1261223829) Then
                SendChannelFrame(StringDecoder2.DecodeString(490695528))
                Debug.WriteLine(Resources.StringDecoder.GetString(1261223839))
            End If
            System.Threading.Thread.Sleep(200)
            SendBaudRateConfig()
            System.Threading.Thread.Sleep(200)
        Else
            Debug.WriteLine(StringDecoder3.DecodeString(490695293) + command + Resources.CharTable.Decrypt(1261223840))
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '* SendChannelFrame
    '* Sends a frame whose status byte is set to 1 or 0 depending on PowerStatus
    Sub SendChannelFrame(PowerStatus As String)
        Debug.WriteLine(Resources.StringDecoder.GetString(1261223838) + PowerStatus)
        ' The frame is laid out as four header bytes (&HA0 &HA2, then length 0 and 2), two payload
        ' bytes, a two-byte sum of the payload, and the trailer &HB0 &HB3. That makes ten bytes in
        ' all.
        Dim header(3) As Byte
        Dim payload(1) As Byte
        Dim payloadSum(1) As Byte
        Dim trailer(1) As Byte
        header(0) = &HA0
        header(1) = &HA2
        header(2) = &H0
        header(3) = &H2
        payload(0) = &H8F
        ' If PowerStatus matches neither value, payload(1) keeps its default of 0, so the frame is
        ' the same as the one for the second value.
        If PowerStatus = Resources.StringDecoder3.GetString(1261223135) Then payload(1) = 1
        If PowerStatus = Resources.StringDecoder2.Decode(1261223166) Then payload(1) = 0
        ' The payload sum for status 1 is &H8F + 1 = &H90, and for status 0 it is &H8F.
        ' SumToHexBytes returns it as two bytes with the high byte first.
        payloadSum = SumToHexBytes(payload, 2)
        trailer(0) = &HB0
        trailer(1) = &HB3
        Dim frame As Byte()
        ReDim frame(9)
        frame(0) = header(0)
        frame(1) = header(1)
        frame(2) = header(2)
        frame(3) = header(3)
        frame(4) = payload(0)
        frame(5) = payload(1)
        frame(6) = payloadSum(0)
        frame(7) = payloadSum(1)
        frame(8) = trailer(0)
        frame(9) = trailer(1)
        If My.Forms.MainForm.SerialGpsPort.IsOpen Then
            Try
                Dim pendingInput As String

                ' Any pending input is read and discarded before the write, so a later reply read
                ' does not mix with old data.
                pendingInput = My.Forms.MainForm.SerialGpsPort.ReadExisting()
                Threading.Thread.Sleep(200)
                My.Forms.MainForm.SerialGpsPort.Write(frame, 0, 10)
            Catch ex As Exception
                Debug.WriteLine(Resources.CharTable.Decrypt(1261223843) & PowerStatus & Resources.StringDecoder3.GetString(1261223828))
            End Try
        End If
        Threading.Thread.Sleep(200)
    End Sub

    Sub SendTextCommand(cmd As String)
        Dim commandText As String
        If My.Forms.MainForm.SerialGpsPort.IsOpen Then
            ' The first string is the default. A cmd matching both comparisons ends up with the
            ' second replacement, because that test runs last.
            commandText = Resources.StringDecoder3.GetString(1261222982)
            If cmd = StringDecryptor.DecodeString(1261223155) Then
                commandText = StringDecoder.Decode(490695277)
            End If
            If cmd = StringDecoder3.DecodeString(490695322) Then
                commandText = Resources.CharTable.Decrypt(1261223842)
            End If
            If My.Forms.MainForm.SerialGpsPort.IsOpen Then
                My.Forms.MainForm.SerialGpsPort.Write(commandText)
            End If
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '* SendBaudRateConfig
    '* Sends the current UART baud rate setting to the device
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Function SendBaudRateConfig() As Boolean
        Dim header(3) As Byte
        Dim payload(23) As Byte
        Dim payloadSum(1) As Byte
        Dim trailer(1) As Byte
        Dim baudrate As Integer
        baudrate = My.Forms.MainForm.SerialGpsPort.BaudRate
        ' Baud rates above 65535 need three hex bytes instead of two. payload is enlarged to 25 bytes,
        ' and the length byte in header(3) is raised to match.
        If baudrate > 65535 Then ReDim payload(24)
        header(0) = &HA0
        header(1) = &HA2
        header(2) = 0
        If baudrate > 65535 Then
            header(3) = 25
        Else
            header(3) = 24
        End If
        payload(0) = &H81
        payload(1) = 2
        payload(2) = 1
        payload(3) = 1
        payload(4) = 1
        payload(5) = 1
        payload(6) = 5
        payload(7) = 1
        payload(8) = 5
        payload(9) = 1
        payload(10) = 0
        payload(11) = 1
        payload(12) = 0
        payload(13) = 1
        payload(14) = 0
        payload(15) = 1
        payload(16) = 0
        payload(17) = 1
        payload(18) = 0
        payload(19) = 1
        payload(20) = 0
        payload(21) = 1
        Dim baudHex As String
        ' For 9600, Hex gives "2580", so payload(22) = &H25 and payload(23) = &H80. For 115200, Hex gives
        ' the five digits "1C200", which HexStringToBytes pads to an even length and splits into
        ' three bytes.
        baudHex = Hex(baudrate)
        If baudrate > 65535 Then
            payload(22) = HexStringToBytes(baudHex)(0)
            payload(23) = HexStringToBytes(baudHex)(1)
            payload(24) = HexStringToBytes(baudHex)(2)

        Else
            payload(22) = HexStringToBytes(baudHex)(0)
            payload(23) = HexStringToBytes(baudHex)(1)
        End If
        ' The checksum is the plain sum of every byte in payload. With 9600, the fixed bytes add to
        ' 153, and &H25 + &H80 adds 165, for a total of 318 (&H13E), sent as two bytes.
        payloadSum = SumToHexBytes(payload, 2)
        trailer(0) = &HB0
        trailer(1) = &HB3
        Try
            ' The header, payload, sum and trailer go out as four separate writes in frame order.
            ' If one of them throws, the frame is left partly sent and only a debug line is
            ' written.
            My.Forms.MainForm.SerialGpsPort.Write(header, 0, 4)
            My.Forms.MainForm.SerialGpsPort.Write(payload, 0, payload.Length)
            My.Forms.MainForm.SerialGpsPort.Write(payloadSum, 0, 2)
            My.Forms.MainForm.SerialGpsPort.Write(trailer, 0, 2)
        Catch ex As Exception
            Debug.WriteLine(StringDecoder3.DecodeString(490695292))
        End Try
    End Function

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '* ComputeChecksum
    '* XORs the character codes of FrameCode, skipping two given characters,
    '* and returns the result as two hex digits
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Function ComputeChecksum(ByVal FrameCode As String) As String
        Dim CheckSum As String
        Dim CheckSumInt As Integer
        CheckSumInt = 0
        Dim frameLen As Integer
        frameLen = Len(FrameCode)
        Dim position As Integer
        For position = 1 To frameLen
            ' Characters equal to either of the two excluded strings are skipped. Every other
            ' character code is XORed into the running value, so "A" (65) XOR "B" (66) gives 3.
            If Mid(FrameCode, position, 1) <> Resources.StringDecoder.GetString(1261223833) And Mid(FrameCode, position, 1) <> Resources.CharTable.Decrypt(1261223853) Then CheckSumInt = (CheckSumInt Xor Asc(Mid(FrameCode, position, 1)))
        Next
        CheckSum = Hex(CheckSumInt)
        ' A single hex digit such as "3" gets a prefix, so the usual result is two characters.
        If Len(CheckSum) = 1 Then CheckSum = Resources.StringDecoder3.GetString(1261222996) + CheckSum
        Return CheckSum
    End Function

    Function SumToHexBytes(data() As Byte, byteCount As Integer) As Byte()
        Dim hexText As String
        Dim total As Integer
        total = 0
        hexText = StringDecryptor.DecodeString(1261222979)
        Dim i As Integer
        ' All bytes of data are added into an Integer, and no byte is dropped or wrapped.
        For i = &H0 To UBound(data)
            total = total + data(i)
        Next

        hexText = Hex(total)

        If Len(hexText) Mod 2 <> 0 Then
            hexText = StringDecoder3.DecodeString(490695042) + hexText
        End If

        ' The hex text is prefixed until it is exactly 2 * byteCount characters long. With
        ' byteCount 2 and a total of 144 ("90"), the four-character text becomes two bytes, the
        ' last of which is &H90.
        Do While Len(hexText) <> (2 * byteCount)
            hexText = Resources.CharTable.Decrypt(1261222986) + hexText
        Loop

        Return HexStringToBytes(hexText)
    End Function
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '* HexStringToBytes(ByVal hexText As String) As Byte()
    '* Taking number from Hexa string and convert it to
    '* byte
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Function HexStringToBytes(ByVal hexText As String) As Byte()

        ' Odd-length text gets a leading character, so the pairs line up from the right. This
        ' keeps the last byte equal to the last two digits.
        If Len(hexText) Mod 2 <> 0 Then
            hexText = Resources.StringDecoder.GetString(1261223003) & hexText
        End If

        ' The length is even at this point, so the division is exact. Empty text gives an empty
        ' array.
        Dim byteCount As Integer = Len(hexText) / 2
        Dim result() As Byte
        ReDim result(byteCount - 1)
        Dim i As Integer
        i = -1
        Dim j As Integer
        For j = &H1 To Len(hexText) Step 2
            i = i + &H1
            ' Each two-character slice is parsed as hexadecimal, so its value always fits in a
            ' byte. A non-hex character makes Long.Parse throw a FormatException.
            result(i) = CByte(Long.Parse(Mid(hexText, j, 2), System.Globalization.NumberStyles.HexNumber))
        Next

        Return result
    End Function

#End Region
    Sub ResetReceiver()
        Debug.WriteLine(StringDecryptor.DecodeString(1261223899))
        ' MainForm's cleaning thread empties the port's buffer while no GPS screen reads it.
        My.Forms.MainForm.StartThreadCleaningComportData()
    End Sub

    Sub StopReceiver()
        Debug.WriteLine(Resources.StringDecoder3.GetString(1261223831))
    End Sub

    Sub ClosePort()
        My.Forms.MainForm.SerialGpsPort.Close()
        ' After closing, the code waits 200 ms before writing the debug line.
        System.Threading.Thread.Sleep(200)
        Debug.WriteLine(Resources.StringDecoder.GetString(1261223832))
    End Sub

    Sub ScanComPorts()
        Dim portCount As Integer
        Dim portName As String

        ' The list is built only while the first slot still holds the comparison value, so later
        ' calls leave a filled list alone.
        If SharedState.arrComports(0, 0) = StringDecoder2.DecodeString(490695055) Then
            portCount = 0
            For Each portName In SerialPort.GetPortNames()
                ' Off the device the ports are named /dev/tty... (Linux): those are offered too.
                If ContainsSubstring(portName, Resources.StringDecoder2.Decode(1261221959)) Or portName.StartsWith("/dev/") Then
                    If portCount > 0 Then
                        ' Only the second dimension can grow under ReDim Preserve. Each port is
                        ' one column: row 0 holds the port name and row 1 its display name.
                        ReDim Preserve SharedState.arrComports(1, UBound(SharedState.arrComports, 2) + 1)
                    End If
                    SharedState.arrComports(0, UBound(SharedState.arrComports, 2)) = portName
                    SharedState.arrComports(1, UBound(SharedState.arrComports, 2)) = TrimToLastSeparator(portName)
                End If
                ' portCount counts every port returned, whether or not it passed the ContainsSubstring
                ' test.
                portCount = portCount + 1
            Next
        End If
    End Sub

    Function TrimToLastSeparator(ByVal portName As String) As String
        Dim result As String = portName
        Dim i As Integer
        ' The scan runs backwards, so the cut is made at the last separator. A name with no
        ' separator is returned unchanged.
        For i = Len(portName) To 1 Step -1
            If Mid(portName, i, 1) = StringDecoder2.DecodeString(490695368) Then
                result = Mid(result, i + 1, Len(result))
                Exit For
            End If
        Next
        Return result
    End Function

    Function FindPortName(ByVal displayName As String) As String
        Dim result As String = displayName
        Dim i As Integer
        ' The first column whose display name equals the argument supplies the port name. With no
        ' match, the argument itself is returned.
        For i = 0 To UBound(SharedState.arrComports, 2)
            If SharedState.arrComports(1, i) = displayName Then
                result = SharedState.arrComports(0, i)
                Exit For
            End If
        Next
        Return result
    End Function

    Function CheckDeviceResponse(ByVal text As String, value As Integer) As Boolean

        Dim isInside As Boolean = False
        If My.Forms.MainForm.SerialGpsPort.IsOpen Then
            ' The reply is read once after a two-second wait, then split into records, and each
            ' record is split into fields.
            Thread.Sleep(2000)
            Try
                Dim reply As String = My.Forms.MainForm.SerialGpsPort.ReadExisting()
                Dim records() As String = Split(reply, Resources.CharTable.Decrypt(1261223701))
                Dim i As Integer = 0
                ' A reply with no record separator is not examined, and the result is False.
                If records.Length > 1 Then
                    Try
                        For i = 0 To records.Length Step 1
                            Dim record As String = records(i)
                            Dim fields() As String = Split(record, Resources.StringDecoder3.GetString(1261223239))
                            ' Only the first field of each record is compared. The first match
                            ' ends the loop with True, and any exception while scanning is
                            ' swallowed, leaving the result as it stood.
                            If fields(0) = Resources.CharTable.Decrypt(1261223803) Then
                                isInside = True
                                Exit For
                            End If
                        Next
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception

            End Try
        End If
        Return isInside
    End Function

End Module
End Namespace
