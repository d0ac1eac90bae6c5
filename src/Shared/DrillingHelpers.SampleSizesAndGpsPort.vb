Imports System.IO
Imports System.Threading

Namespace [Shared]
Partial Module DrillingHelpers

    ''' <summary>
    ''' Returns the minimum grab size as text, picked from strMethod and, for some cases, computed
    ''' from the numbers parsed out of strD95 and strDensity. dblGrabSize starts at 0, so a
    ''' strMethod that matches none of the branches gives "0".
    ''' </summary>
    Public Function CalculateRatingText(ByVal strMethod As String, ByVal strD95 As String, _
                               ByVal strDensity As String) As String
        CalculateRatingText = Resources.StringDecoder2.Decode(1261222983)
        ' The three excluded strD95 values give 0 instead of a parsed number, so for them the
        ' D95 test below (under 16) takes its low branch.
        Dim dblD95 As Double = If(strD95 <> Resources.CharTable.Decrypt(1261222980) And _
                strD95 <> StringDecoder3.DecodeString(490695265) And _
                strD95 <> StringDecryptor.DecodeString(1261223901), ParseNumber(strD95, -1), 0)
        ' For the excluded method value, dblDensity stays 0, and any formula result that uses
        ' it is 0.
        Dim dblDensity As Double = If(strDensity <> StringDecryptor.DecodeString(1261222979), _
                ParseNumber(strDensity, -1), 0)
        Dim dblComputedSize As Double
        Dim dblGrabSize As Double = 0

        ' VB And/Or do not short-circuit, so every comparison in these conditions is evaluated
        ' even after the result is known.
        If strMethod <> Resources.StringDecoder.GetString(1261222976) Then
            If strMethod = Resources.StringDecoder2.Decode(1261223418) Or _
                    strMethod = Resources.CharTable.Decrypt(1261223833) Or _
                    strMethod = Resources.CharTable.Decrypt(1261223832) Or _
                    strMethod = Resources.CharTable.Decrypt(1261223836) Then
                If strD95 <> StringDecryptor.DecodeString(1261222979) Then
                    ' A D95 below 16 gets a flat 0.18. Otherwise the cubic formula applies, but
                    ' only when a method value was supplied.
                    If dblD95 < 16 Then
                        dblGrabSize = 0.18
                    ElseIf strDensity <> StringDecryptor.DecodeString(1261222979) Then
                        ' Worked example: D95 20 and density 10 give 2.7e-8 × 8000 × 10 × 1000
                        ' = 2.16.
                        dblGrabSize = 2.7000000000000004E-08 * Math.Pow(dblD95, 3) * dblDensity * 1000
                    End If
                End If
                ' These checks run after the computation and act as floors: each raises dblGrabSize to
                ' a minimum for one specific strMethod value and leaves larger results alone.
                If strMethod = StringDecryptor.DecodeString(1261223014) And dblGrabSize < 0.18 Then
                    dblGrabSize = 0.18
                End If
                If strMethod = StringDecryptor.DecodeString(1261223900) And dblGrabSize < 0.2 Then
                    dblGrabSize = 0.2
                End If
                If strMethod = StringDecryptor.DecodeString(1261223504) And dblGrabSize < 1.7 Then
                    dblGrabSize = 1.7
                End If
                ' This case lifts any result below 100 to 100, so it returns at least 100.
                If strMethod = StringDecryptor.DecodeString(1261223506) And dblGrabSize < 100 Then
                    dblGrabSize = 100
                End If
            End If

            If strMethod = Resources.StringDecoder3.GetString(1261223934) Or _
                    strMethod = StringDecryptor.DecodeString(1261223316) Then
                If strD95 <> StringDecoder3.DecodeString(490695052) And _
                        strDensity <> StringDecoder2.DecodeString(490695055) Then
                    dblComputedSize = If(dblD95 < 16, 0.18, 2.7000000000000004E-08 * Math.Pow(dblD95, 3) * dblDensity * 1000)
                    If dblComputedSize < 1.5 Then
                        dblGrabSize = 1.5
                    Else
                        dblGrabSize = If(dblD95 < 16, 0.18, 2.7000000000000004E-08 * Math.Pow(dblD95, 3) * dblDensity * 1000)
                    End If
                End If
                ' When the type or method check above was skipped, dblGrabSize can still be 0 here, and
                ' this floor lifts it to 1.5 for this value.
                If strMethod = StringDecoder.Decode(490695243) And dblGrabSize < 1.5 Then
                    dblGrabSize = 1.5
                End If
            End If

            ' Overwrites whatever was computed earlier with a fixed 1.5.
            If strMethod = StringDecoder2.DecodeString(490695239) Then
                dblGrabSize = 1.5
            End If

            If strMethod = Resources.StringDecoder3.GetString(1261223821) Then
                ' The result depends only on the D95 threshold: 20.0 gives 0.22 and 20.2 gives
                ' 1.7.
                If dblD95 < 20.1 Then
                    dblGrabSize = 0.22
                Else
                    dblGrabSize = 1.7
                End If
            End If
        End If

        'return
        CalculateRatingText = CStr(dblGrabSize)
    End Function

    ''' <summary>
    ''' Returns a limit value as text, using the same branch-by-strMethod pattern as
    ''' CalculateRatingText, but from the base value, the grab size and the D95.
    ''' </summary>
    Public Function CalculateLimitText(ByVal strMethod As String, ByVal strDescription As String, _
                              ByVal strGrabSize As String, ByVal strD95 As String) As String
        CalculateLimitText = StringDecoder3.DecodeString(490695052)
        Dim dblBaseValue As Double = If(strDescription <> StringDecoder3.DecodeString(490695052), _
                ParseNumber(strDescription, -1), 0)
        Dim dblGrabSize As Double = If(strGrabSize <> StringDecoder2.DecodeString(490695055), _
                ParseNumber(strGrabSize, -1), 0)
        Dim dblD95 As Double = If(strD95 <> Resources.StringDecoder3.GetString(1261222982) And _
                strD95 <> Resources.CharTable.Decrypt(1261223835) And _
                strD95 <> StringDecoder.Decode(490695239), ParseNumber(strD95, -1), 0)
        Dim dblSampleSize As Double = 0

        If strMethod <> StringDecoder.Decode(490695054) Then
            If strMethod = StringDecryptor.DecodeString(1261223014) Or _
                    strMethod = StringDecoder2.DecodeString(490695257) Or _
                    strMethod = StringDecoder2.DecodeString(490695236) Or _
                    strMethod = StringDecoder2.DecodeString(490695237) Then
                If strDescription <> Resources.StringDecoder3.GetString(1261222982) And _
                        strGrabSize <> Resources.CharTable.Decrypt(1261222980) Then
                    ' Half the base value times dblGrabSize, floored at 9. For example, 6 and 2 give
                    ' 6, which becomes 9, while 10 and 4 give 20.
                    If dblBaseValue / 2 * dblGrabSize < 9 Then
                        dblSampleSize = 9
                    Else
                        dblSampleSize = dblBaseValue / 2 * dblGrabSize
                    End If
                End If
            End If

            ' Fixed values: these branches ignore every parsed number.
            If strMethod = StringDecoder.Decode(490695246) Or _
                    strMethod = StringDecoder3.DecodeString(490695278) Then
                dblSampleSize = 10
            End If

            If strMethod = Resources.StringDecoder.GetString(1261223332) Then
                dblSampleSize = 9
            End If

            If strMethod = Resources.StringDecoder2.Decode(1261223340) Then
                ' 20.1 is the cut-off, so 20 gives 11 and 21 gives 85.
                If dblD95 < 20.1 Then
                    dblSampleSize = 11
                Else
                    dblSampleSize = 85
                End If
            End If
        End If

        CalculateLimitText = CStr(dblSampleSize)
    End Function

    ''' <summary>
    ''' Maps the number parsed from strSampleSize onto a ladder of codes whose thresholds double from
    ''' 18 up to 1152.
    ''' </summary>
    Public Function GetDisplayCode(ByVal strMethod As String, _
                            ByVal strSampleSize As String) As String
        GetDisplayCode = StringDecoder.Decode(490695054)
        Dim dblValue As Double = If(strSampleSize <> StringDecoder3.DecodeString(490695052), _
                ParseNumber(strSampleSize, -1), 0)

        If dblValue >= 18 Then
            GetDisplayCode = Resources.StringDecoder.GetString(1261223000)
        End If
        If dblValue >= 36 Then
            GetDisplayCode = Resources.StringDecoder2.Decode(1261223400)
        End If
        If dblValue >= 72 Then
            GetDisplayCode = StringDecoder.Decode(490694807)
        End If
        If dblValue >= 144 Then
            GetDisplayCode = StringDecryptor.DecodeString(1261223384)
        End If
        If dblValue >= 288 Then
            GetDisplayCode = Resources.StringDecoder.GetString(1261222924)
        End If
        If dblValue >= 576 Then
            GetDisplayCode = Resources.StringDecoder2.Decode(1261222925)
        End If
        If dblValue >= 1152 Then
            GetDisplayCode = StringDecoder.Decode(490695090)
        End If

        ' Checked last, so a matching connection type overrides any threshold code.
        If strMethod = StringDecoder3.DecodeString(490695276) Or _
                strMethod = Resources.StringDecoder2.Decode(1261223869) Then
            GetDisplayCode = StringDecoder3.DecodeString(490695052)
        End If
    End Function

    ''' <summary>
    ''' Clears indexes 0 to 27 and returns the same array. The array must hold at least 28 labels,
    ''' and every one of those entries must be non-null.
    ''' </summary>
    Public Function ResetLabelTexts(ByVal txtLabel() As Label) As Label()
        For cnt As Integer = 0 To 27
            txtLabel(cnt).Text = Resources.StringDecoder2.Decode(1261222983)
        Next
        ResetLabelTexts = txtLabel
    End Function

    ''' <summary>
    ''' Both checks always run, even after one fails, so the user sees a message for every missing
    ''' file before False is returned.
    ''' </summary>
    Public Function CheckRequiredFilesExist() As Boolean
        Dim blnReturn As Boolean = True
        ' The file names below are joined to this directory with plain string concatenation, and
        ' no separator is added by the code.
        Dim strPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

        If Not File.Exists(strPath & StringDecryptor.DecodeString(1261223903)) Then
            MsgBox(Resources.StringDecoder3.GetString(1261223817), MsgBoxStyle.Critical, SharedState.strDialogTitle)
            blnReturn = False
        End If

        If Not File.Exists(strPath & StringDecoder2.DecodeString(490695256)) Then
            MsgBox(StringDecryptor.DecodeString(1261223902), MsgBoxStyle.Critical, SharedState.strDialogTitle)
            blnReturn = False
        End If

        Return blnReturn
    End Function

    ''' <summary>
    ''' initialise GPS device: Open Com-Port, setup GPS device, new or reuse existing com-port connection
    ''' </summary>
    ''' <param name="strComport">com-port (e.g. com1)</param>
    ''' <param name="iBaudRate">baud rate (e.g. 9600)</param>
    ''' <returns>success Or failed</returns>
    Public Function TryOpenPortWithMessage(ByVal strComport As String, ByVal iBaudRate As Integer, _
                                   ByVal blnShowPopupInfo As Boolean) As Boolean
        ' Shows a wait cursor, opens the port, then probes the device. Success is judged only by
        ' CheckDeviceResponse, and the result of OpenGpsPort is not used.
        Cursor.Current = Cursors.WaitCursor
        TryOpenPortWithMessage = True
        OpenGpsPort(strComport, iBaudRate)
        If Not (CheckDeviceResponse(strComport, iBaudRate)) Then
            ' On failure, the message shows the trimmed port name and the baud rate, and the
            ' function returns False.
            MsgBox(Resources.StringDecoder.GetString(1261223824) & _
                    TrimToLastSeparator(strComport) & StringDecoder3.DecodeString(490695264) & _
                    iBaudRate & StringDecryptor.DecodeString(1261223897), MsgBoxStyle.Critical, SharedState.strDialogTitle)
            TryOpenPortWithMessage = False
        ElseIf blnShowPopupInfo Then
            MsgBox(Resources.CharTable.Decrypt(1261223834) & _
                    TrimToLastSeparator(strComport) & StringDecoder.Decode(490695249) & _
                    iBaudRate & Resources.StringDecoder3.GetString(1261223816), MsgBoxStyle.Information, SharedState.strDialogTitle)
            TryOpenPortWithMessage = True
        End If

        ' Restored only on normal exit, because nothing here catches an exception from the calls
        ' above.
        Cursor.Current = Cursors.Default
    End Function

    ''' <summary>
    ''' initialise GPS device: Open Com-Port, setup GPS device, new or reuse existing com-port connection
    ''' </summary>
    ''' <param name="strComport">com-port (e.g. com1)</param>
    ''' <param name="iBaudRate">baud rate (e.g. 9600)</param>
    ''' <returns>success Or failed</returns>
    Public Function OpenGpsPort(ByVal strComport As String, ByVal iBaudRate As Integer) As Boolean
        ' Reuses an already open port when its name and baud rate both match. Otherwise it closes
        ' the port and opens it again with the new settings.
        Dim blnReturn As Boolean = True

        'Stop cleaning thread
        My.Forms.MainForm.StopComportCleaningThread()

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'close already opened serial port
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If My.Forms.MainForm.SerialGpsPort.IsOpen = True Then
            If My.Forms.MainForm.SerialGpsPort.PortName <> strComport Or _
                My.Forms.MainForm.SerialGpsPort.BaudRate <> iBaudRate Then
                'already opened serial port has different parameters required
                ClosePort()
                ' This False is replaced by the outcome of the reopen below, so the caller sees
                ' False only when opening fails.
                blnReturn = False
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'open new serial port
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If My.Forms.MainForm.SerialGpsPort.IsOpen = False Then

            Try
                'setting Serial Port Parameters
                My.Forms.MainForm.SerialGpsPort.PortName = strComport
                My.Forms.MainForm.SerialGpsPort.BaudRate = iBaudRate

                'Open Communication Port to Gps Receiver
                My.Forms.MainForm.SerialGpsPort.Open()
                ' The pause gives the receiver time after opening before anything is read or sent.
                Thread.Sleep(200)

                ' The preset runs once per application run: SharedState.blnGpsPresetDone stays
                ' True after the first successful open, so later reopens skip it.
                If SharedState.blnGpsPresetDone = False Then
                    ' Each ReadExisting throws away whatever arrived, so earlier output and the
                    ' replies to the two commands below are discarded rather than parsed.
                    Dim strDummy As String = My.Forms.MainForm.SerialGpsPort.ReadExisting()
                    SendBaudRateConfig()
                    Thread.Sleep(200)
                    strDummy = My.Forms.MainForm.SerialGpsPort.ReadExisting()
                    HandleCommand(Resources.StringDecoder.GetString(1261223827))
                    Thread.Sleep(200)
                    strDummy = My.Forms.MainForm.SerialGpsPort.ReadExisting()
                    ' Set only after the whole preset sequence ran without an exception. A failure
                    ' midway leaves it False, so the preset is tried again on the next open.
                    SharedState.blnGpsPresetDone = True
                End If

                blnReturn = True
                Debug.WriteLine(StringDecoder.Decode(490695248))
            Catch exp As Exception
                Debug.WriteLine(Resources.CharTable.Decrypt(1261223845) & exp.ToString())
                blnReturn = False
            End Try

        End If

        OpenGpsPort = blnReturn
    End Function


    ''' <param name="serialComPort">serial port object</param>
    ''' <returns>success or failure</returns>
    Public Function InitializeGpsPort(ByVal serialComPort As System.IO.Ports.SerialPort) As Boolean
        Dim iBaudRate As Integer
        Dim strBaud As String
        Dim strRdBaud As String
        Dim strCmd As String

        Debug.WriteLine(Resources.CharTable.Decrypt(1261223844))

        iBaudRate = serialComPort.BaudRate
        strBaud = StringDecoder3.DecodeString(490695267) & iBaudRate & StringDecryptor.DecodeString(1261223896)
        ' Only this part goes through ComputeChecksum. strBaud is built from the same baud rate
        ' without one.
        strRdBaud = ComputeChecksum(Resources.CharTable.Decrypt(1261223847) & iBaudRate & StringDecoder.Decode(490695250))

        strCmd = Resources.StringDecoder3.GetString(1261223819) & strBaud & _
            Resources.StringDecoder3.GetString(1261223818) & strRdBaud & _
            Resources.StringDecoder3.GetString(1261223038)

        ' When the port is closed, nothing is written, but WaitForAcknowledge is still called
        ' below.
        If (serialComPort.IsOpen = True) Then
            serialComPort.Write(strCmd)
        End If

        Debug.WriteLine(Resources.StringDecoder.GetString(1261223826))
        ' The result follows WaitForAcknowledge directly: False from it returns True, and anything
        ' else returns False.
        If WaitForAcknowledge() = False Then
            Debug.WriteLine(Resources.StringDecoder2.Decode(1261223865))
            Return True
        End If

        Debug.WriteLine(Resources.StringDecoder2.Decode(1261223870))
        Return False
    End Function

End Module
End Namespace
